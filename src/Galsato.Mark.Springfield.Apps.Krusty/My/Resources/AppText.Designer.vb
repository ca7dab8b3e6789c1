Option Strict On
Option Explicit On


Namespace My.Resources
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Friend Class AppText

        Private Shared resourceMan As Global.System.Resources.ResourceManager

        Private Shared resourceCulture As Global.System.Globalization.CultureInfo

        Friend Sub New()
            MyBase.New()
        End Sub

        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("Galsato.Mark.Springfield.Apps.Krusty.AppText", GetType(AppText).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        '''<summary>
        '''  Overrides the current thread's CurrentUICulture property for all
        '''  resource lookups using this strongly typed resource class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property

        '''<summary>
        '''  Looks up a localized string similar to For these changes to take effect, iGadget needs to be restarted.
        '''
        '''Restart now?.
        '''</summary>
        Friend Shared ReadOnly Property ASK_RESTART_NOW() As String
            Get
                Return ResourceManager.GetString("ASK_RESTART_NOW", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Add....
        '''</summary>
        Friend Shared ReadOnly Property BTN_ADD() As String
            Get
                Return ResourceManager.GetString("BTN_ADD", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Edit....
        '''</summary>
        Friend Shared ReadOnly Property BTN_EDIT() As String
            Get
                Return ResourceManager.GetString("BTN_EDIT", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to &amp;OK.
        '''</summary>
        Friend Shared ReadOnly Property BTN_OK() As String
            Get
                Return ResourceManager.GetString("BTN_OK", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Remove....
        '''</summary>
        Friend Shared ReadOnly Property BTN_REMOVE() As String
            Get
                Return ResourceManager.GetString("BTN_REMOVE", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to &amp;Try.
        '''</summary>
        Friend Shared ReadOnly Property BTN_TRY() As String
            Get
                Return ResourceManager.GetString("BTN_TRY", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Open....
        '''</summary>
        Friend Shared ReadOnly Property CTX_OPEN_APP() As String
            Get
                Return ResourceManager.GetString("CTX_OPEN_APP", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Clicking Yes will terminate any applications related to this file. Any unsaved information in those applications will be lost..
        '''</summary>
        Friend Shared ReadOnly Property DLG_BROWSE_CLICKYES() As String
            Get
                Return ResourceManager.GetString("DLG_BROWSE_CLICKYES", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to To run iGadget for another {0} day trial, click Try.  If you have an unlock code for iGadget, click Reg and enter it when prompted by the dialog..
        '''</summary>
        Friend Shared ReadOnly Property EXP_MESSAGE() As String
            Get
                Return ResourceManager.GetString("EXP_MESSAGE", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to The application is not able to locate an iPod or iDevice mounted on this computer.. 
        '''Connect a device or verify that it is mounted correctly. Once the device has been connected and mounted, try the operation again..
        '''</summary>
        Friend Shared ReadOnly Property INFO_NO_IPODS() As String
            Get
                Return ResourceManager.GetString("INFO_NO_IPODS", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to iGadget was unable to locate an iPod or iDevice.  Click this message for more information.
        '''</summary>
        Friend Shared ReadOnly Property LNK_NO_IPODS() As String
            Get
                Return ResourceManager.GetString("LNK_NO_IPODS", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to About.
        '''</summary>
        Friend Shared ReadOnly Property MNU_ABOUT() As String
            Get
                Return ResourceManager.GetString("MNU_ABOUT", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Remove App Data....
        '''</summary>
        Friend Shared ReadOnly Property MNU_REMOVE_ALL_APP_DATA() As String
            Get
                Return ResourceManager.GetString("MNU_REMOVE_ALL_APP_DATA", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Remove All Data....
        '''</summary>
        Friend Shared ReadOnly Property MNU_REMOVE_ALL_DATA() As String
            Get
                Return ResourceManager.GetString("MNU_REMOVE_ALL_DATA", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Remo&amp;ve iGadget Data....
        '''</summary>
        Friend Shared ReadOnly Property MNU_REMOVE_DATA() As String
            Get
                Return ResourceManager.GetString("MNU_REMOVE_DATA", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Remove Plugin Settings....
        '''</summary>
        Friend Shared ReadOnly Property MNU_REMOVE_PLUGIN_DATA() As String
            Get
                Return ResourceManager.GetString("MNU_REMOVE_PLUGIN_DATA", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Sync iGadget....
        '''</summary>
        Friend Shared ReadOnly Property MNU_SYNC() As String
            Get
                Return ResourceManager.GetString("MNU_SYNC", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Sync Plugin Settings....
        '''</summary>
        Friend Shared ReadOnly Property MNU_SYNC_PLUGIN() As String
            Get
                Return ResourceManager.GetString("MNU_SYNC_PLUGIN", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Another copy of {0} is running. For the product to operate as expected, the other copy of {0} must be terminated.
        '''</summary>
        Friend Shared ReadOnly Property MSG_APP_ALREADY_RUNNING() As String
            Get
                Return ResourceManager.GetString("MSG_APP_ALREADY_RUNNING", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to {0}.
        '''</summary>
        Friend Shared ReadOnly Property MSG_BETA() As String
            Get
                Return ResourceManager.GetString("MSG_BETA", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to The beta version for this application has expired. Please check the iGadget download site for new versions..
        '''</summary>
        Friend Shared ReadOnly Property MSG_BETA_EXPIRED() As String
            Get
                Return ResourceManager.GetString("MSG_BETA_EXPIRED", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to The iPod cannot be dismounted..
        '''</summary>
        Friend Shared ReadOnly Property MSG_CANNOT_DISMOUNT_IPOD() As String
            Get
                Return ResourceManager.GetString("MSG_CANNOT_DISMOUNT_IPOD", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to The iPod cannot be ejected because it is in use. Try ejecting it without using the sync/eject option that got you here..
        '''</summary>
        Friend Shared ReadOnly Property MSG_CANNOT_EJECT_IPOD_IN_USE() As String
            Get
                Return ResourceManager.GetString("MSG_CANNOT_EJECT_IPOD_IN_USE", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to iTouch devices cannot be ejected.
        '''</summary>
        Friend Shared ReadOnly Property MSG_CANNOT_EJECT_TOUCH() As String
            Get
                Return ResourceManager.GetString("MSG_CANNOT_EJECT_TOUCH", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to iGadget cannot be updated by iGadget..
        '''</summary>
        Friend Shared ReadOnly Property MSG_CANNOT_USE_UPDATE() As String
            Get
                Return ResourceManager.GetString("MSG_CANNOT_USE_UPDATE", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Checking for Updates....
        '''</summary>
        Friend Shared ReadOnly Property MSG_CHECKING_FOR_UPDATES() As String
            Get
                Return ResourceManager.GetString("MSG_CHECKING_FOR_UPDATES", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to iGadget is about to delete all data from all applications. Do you want to continue?.
        '''</summary>
        Friend Shared ReadOnly Property MSG_CONFIRM_REMOVE_ALL() As String
            Get
                Return ResourceManager.GetString("MSG_CONFIRM_REMOVE_ALL", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to All application data for &apos;{0}&apos; will be removed. Do you want to continue?.
        '''</summary>
        Friend Shared ReadOnly Property MSG_CONFIRM_REMOVE_DATA() As String
            Get
                Return ResourceManager.GetString("MSG_CONFIRM_REMOVE_DATA", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Contacting iGadget Update Website....
        '''</summary>
        Friend Shared ReadOnly Property MSG_CONTACTING_UPDATE_WEBSITE() As String
            Get
                Return ResourceManager.GetString("MSG_CONTACTING_UPDATE_WEBSITE", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Copying MobileDevice.dll from iTunes folder....
        '''</summary>
        Friend Shared ReadOnly Property MSG_COPY_ITUNESMOBILEDEVICEDLL() As String
            Get
                Return ResourceManager.GetString("MSG_COPY_ITUNESMOBILEDEVICEDLL", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to The iTunes database compression has completed. iGadget will now attempt to reconnect to the iPod..
        '''</summary>
        Friend Shared ReadOnly Property MSG_DB_COMPRESSION_COMPLETED() As String
            Get
                Return ResourceManager.GetString("MSG_DB_COMPRESSION_COMPLETED", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Database Compression Completed.
        '''</summary>
        Friend Shared ReadOnly Property MSG_DB_COMPRESSION_COMPLETED_CAPTION() As String
            Get
                Return ResourceManager.GetString("MSG_DB_COMPRESSION_COMPLETED_CAPTION", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Disabling iPod detection/mouting....
        '''</summary>
        Friend Shared ReadOnly Property MSG_DISABLE_IPOD_DETECTION_FAILED() As String
            Get
                Return ResourceManager.GetString("MSG_DISABLE_IPOD_DETECTION_FAILED", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Dock Sync Off.
        '''</summary>
        Friend Shared ReadOnly Property MSG_DOCK_SYNC_OFF() As String
            Get
                Return ResourceManager.GetString("MSG_DOCK_SYNC_OFF", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Dock Sync On.
        '''</summary>
        Friend Shared ReadOnly Property MSG_DOCK_SYNC_ON() As String
            Get
                Return ResourceManager.GetString("MSG_DOCK_SYNC_ON", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Retrieving new update information from website....
        '''</summary>
        Friend Shared ReadOnly Property MSG_DOWNLOADING_UPDATES() As String
            Get
                Return ResourceManager.GetString("MSG_DOWNLOADING_UPDATES", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Downloading latest version....
        '''</summary>
        Friend Shared ReadOnly Property MSG_DOWNLOADING_UPGRADE() As String
            Get
                Return ResourceManager.GetString("MSG_DOWNLOADING_UPGRADE", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Getting list of plugins to load....
        '''</summary>
        Friend Shared ReadOnly Property MSG_GETTING_SELECTED_PLUGINS() As String
            Get
                Return ResourceManager.GetString("MSG_GETTING_SELECTED_PLUGINS", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to hacked.
        '''</summary>
        Friend Shared ReadOnly Property MSG_HACKED() As String
            Get
                Return ResourceManager.GetString("MSG_HACKED", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Double-click to go to this iPod.
        '''</summary>
        Friend Shared ReadOnly Property MSG_IPOD_FOUND() As String
            Get
                Return ResourceManager.GetString("MSG_IPOD_FOUND", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to iPod could not be located.
        '''</summary>
        Friend Shared ReadOnly Property MSG_IPOD_NOT_FOUND() As String
            Get
                Return ResourceManager.GetString("MSG_IPOD_NOT_FOUND", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Last sync was at {0} {1}.
        '''</summary>
        Friend Shared ReadOnly Property MSG_LAST_SYNC() As String
            Get
                Return ResourceManager.GetString("MSG_LAST_SYNC", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Loading plugins....
        '''</summary>
        Friend Shared ReadOnly Property MSG_LOADING_PLUGINS() As String
            Get
                Return ResourceManager.GetString("MSG_LOADING_PLUGINS", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to The copy of MobileDevice.dll failed..
        '''</summary>
        Friend Shared ReadOnly Property MSG_MOBILEDEVICEDLL_COPY_FAILED() As String
            Get
                Return ResourceManager.GetString("MSG_MOBILEDEVICEDLL_COPY_FAILED", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Never.
        '''</summary>
        Friend Shared ReadOnly Property MSG_NEVER() As String
            Get
                Return ResourceManager.GetString("MSG_NEVER", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to A new version of iGadget is required to sync with your iPod Shuffle 1st generation. To upgrade to iGadget 4, click Upgrade.
        '''  You will be guided through an upgrade of iGadget to the new version..
        '''</summary>
        Friend Shared ReadOnly Property MSG_NEW_APP_VERSION_REQUIRED() As String
            Get
                Return ResourceManager.GetString("MSG_NEW_APP_VERSION_REQUIRED", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to iGadget will automatically sync in {0} {1} minutes after an iPod is connected..
        '''</summary>
        Friend Shared ReadOnly Property MSG_NEXT_AUTO_SYNC() As String
            Get
                Return ResourceManager.GetString("MSG_NEXT_AUTO_SYNC", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to iGadget will automatically sync in {0} {1} minutes after an iPod is connected and will eject the iPod once synced.
        '''</summary>
        Friend Shared ReadOnly Property MSG_NEXT_AUTO_SYNC_WITH_EJECT() As String
            Get
                Return ResourceManager.GetString("MSG_NEXT_AUTO_SYNC_WITH_EJECT", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to iGadget will not automatically sync with iPods when they are connected for synchronization. .
        '''</summary>
        Friend Shared ReadOnly Property MSG_NO_AUTO_SYNC() As String
            Get
                Return ResourceManager.GetString("MSG_NO_AUTO_SYNC", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to iGadget is not currently connected to an iPod. Connect and mount an iPod or verify that it is mounted and try again.
        ''' To mount an iPod, double-click iTunes, user **Mount iPod from the View Menu, and quit iTunes..
        '''</summary>
        Friend Shared ReadOnly Property MSG_NO_IPOD_CONNECTED() As String
            Get
                Return ResourceManager.GetString("MSG_NO_IPOD_CONNECTED", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to No iPods supported by iGadget are mounted..
        '''</summary>
        Friend Shared ReadOnly Property MSG_NO_IPODS() As String
            Get
                Return ResourceManager.GetString("MSG_NO_IPODS", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to MobileDevice.dll could not be located. Please re-install iTunes to correct this problem..
        '''</summary>
        Friend Shared ReadOnly Property MSG_NO_MOBILEDEVICEDLL() As String
            Get
                Return ResourceManager.GetString("MSG_NO_MOBILEDEVICEDLL", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to No plugin settings have been installed for this application. If you recently installed plugins, restart iGadget..
        '''</summary>
        Friend Shared ReadOnly Property MSG_NO_PLUGIN_SETTINGS() As String
            Get
                Return ResourceManager.GetString("MSG_NO_PLUGIN_SETTINGS", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to This application prevents the automatic eject from happening when the iPod is connected. Automatic eject is disabled when this application is running..
        '''</summary>
        Friend Shared ReadOnly Property MSG_NO_PREVENT_REMOVAL() As String
            Get
                Return ResourceManager.GetString("MSG_NO_PREVENT_REMOVAL", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to No updates are available for installation..
        '''</summary>
        Friend Shared ReadOnly Property MSG_NO_UPDATES_AVAILABLE() As String
            Get
                Return ResourceManager.GetString("MSG_NO_UPDATES_AVAILABLE", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to iGadget is disconnected from the iPod..
        '''</summary>
        Friend Shared ReadOnly Property MSG_NOT_CONNECTED() As String
            Get
                Return ResourceManager.GetString("MSG_NOT_CONNECTED", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Performance Counters disabled.
        '''</summary>
        Friend Shared ReadOnly Property MSG_PERF_CTR_DISABLED() As String
            Get
                Return ResourceManager.GetString("MSG_PERF_CTR_DISABLED", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Please wait....
        '''</summary>
        Friend Shared ReadOnly Property MSG_PLEASE_WAIT() As String
            Get
                Return ResourceManager.GetString("MSG_PLEASE_WAIT", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Processing file....
        '''</summary>
        Friend Shared ReadOnly Property MSG_PROCESSING_FILE() As String
            Get
                Return ResourceManager.GetString("MSG_PROCESSING_FILE", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to To apply your application proxy settings, iGadget needs to be closed. Restart iGadget after closing to have the proxy settings applied..
        '''</summary>
        Friend Shared ReadOnly Property MSG_PROXY_RESTART() As String
            Get
                Return ResourceManager.GetString("MSG_PROXY_RESTART", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to iGadget could not be registered. Please verify that the code you entered is correct..
        '''</summary>
        Friend Shared ReadOnly Property MSG_REG_FAILED() As String
            Get
                Return ResourceManager.GetString("MSG_REG_FAILED", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Removing ALL data from all applications, settings, and plugins. Please wait....
        '''</summary>
        Friend Shared ReadOnly Property MSG_REMOVING_ALL_DATA() As String
            Get
                Return ResourceManager.GetString("MSG_REMOVING_ALL_DATA", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Revoming ALL data for &apos;{0}&apos;. Please wait....
        '''</summary>
        Friend Shared ReadOnly Property MSG_REMOVING_DATA() As String
            Get
                Return ResourceManager.GetString("MSG_REMOVING_DATA", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Application must be closed and restarted for this change to occur..
        '''</summary>
        Friend Shared ReadOnly Property MSG_RESTART_REQUIRED() As String
            Get
                Return ResourceManager.GetString("MSG_RESTART_REQUIRED", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Searching for iPod....
        '''</summary>
        Friend Shared ReadOnly Property MSG_SEARCHING_FOR_IPOD() As String
            Get
                Return ResourceManager.GetString("MSG_SEARCHING_FOR_IPOD", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Choose an iPod or iDevice.
        '''</summary>
        Friend Shared ReadOnly Property MSG_SELECT_IPOD() As String
            Get
                Return ResourceManager.GetString("MSG_SELECT_IPOD", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Thank you for trying {0}. Please send questions and bug reports to {1}..
        '''</summary>
        Friend Shared ReadOnly Property MSG_THANK_YOU() As String
            Get
                Return ResourceManager.GetString("MSG_THANK_YOU", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MSG_TRIAL_EXPIRED() As String
            Get
                Return ResourceManager.GetString("MSG_TRIAL_EXPIRED", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to iGadget can only sync 1 plugin in an unregistered copy. Please register iGadget to sync more than one plugin at a time..
        '''</summary>
        Friend Shared ReadOnly Property MSG_UNREG_PLUGIN_LIMIT() As String
            Get
                Return ResourceManager.GetString("MSG_UNREG_PLUGIN_LIMIT", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to iGadget is unable to check for updates with an unregistered copy of the application..
        '''</summary>
        Friend Shared ReadOnly Property MSG_UPDATE_CHECK_REG_REQ() As String
            Get
                Return ResourceManager.GetString("MSG_UPDATE_CHECK_REG_REQ", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to The upgrade has been downloaded but cannot be verified. For your safety, this upgrade will now be terminated. Try again later. If this problem persists, please notify the technical support representative..
        '''</summary>
        Friend Shared ReadOnly Property MSG_UPGRADE_FAILED() As String
            Get
                Return ResourceManager.GetString("MSG_UPGRADE_FAILED", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to The upgrade is free as your version of iGadget is currently registered. To allow iGadget to install the new version, close all running applications and click Upgrade..
        '''</summary>
        Friend Shared ReadOnly Property MSG_UPGRADE_FREE() As String
            Get
                Return ResourceManager.GetString("MSG_UPGRADE_FREE", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to The upgrade will cost {1}. This price is current but may change in the future. Please review the latest pricing on [link] before upgrading..
        '''</summary>
        Friend Shared ReadOnly Property MSG_UPGRADE_NOT_FREE() As String
            Get
                Return ResourceManager.GetString("MSG_UPGRADE_NOT_FREE", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to iGadget could not be registered.
        '''</summary>
        Friend Shared ReadOnly Property REG_FAILED_CAPTION() As String
            Get
                Return ResourceManager.GetString("REG_FAILED_CAPTION", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Thank you for purchasing {0}! Below is the unlock code you will need to enter when prompted by iGadget..
        '''</summary>
        Friend Shared ReadOnly Property REG_MESSAGE() As String
            Get
                Return ResourceManager.GetString("REG_MESSAGE", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Registration Successful!.
        '''</summary>
        Friend Shared ReadOnly Property REG_SUCCESSFUL_CAPTION() As String
            Get
                Return ResourceManager.GetString("REG_SUCCESSFUL_CAPTION", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Thank you for registering!.
        '''</summary>
        Friend Shared ReadOnly Property REG_THANK_YOU() As String
            Get
                Return ResourceManager.GetString("REG_THANK_YOU", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to by {0}.
        '''</summary>
        Friend Shared ReadOnly Property SPL_BETA() As String
            Get
                Return ResourceManager.GetString("SPL_BETA", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to iGadget.
        '''</summary>
        Friend Shared ReadOnly Property SPL_CAPTION() As String
            Get
                Return ResourceManager.GetString("SPL_CAPTION", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Checking for iPods....
        '''</summary>
        Friend Shared ReadOnly Property SPL_CHECK_FOR_IPODS() As String
            Get
                Return ResourceManager.GetString("SPL_CHECK_FOR_IPODS", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property SPL_COPYRIGHT() As String
            Get
                Return ResourceManager.GetString("SPL_COPYRIGHT", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Checking settings....
        '''</summary>
        Friend Shared ReadOnly Property SPL_DISABLING_IPOD_DETECTION() As String
            Get
                Return ResourceManager.GetString("SPL_DISABLING_IPOD_DETECTION", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Loading icons....
        '''</summary>
        Friend Shared ReadOnly Property SPL_LOADING_ICONS() As String
            Get
                Return ResourceManager.GetString("SPL_LOADING_ICONS", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Unregistered Copy.
        '''</summary>
        Friend Shared ReadOnly Property SPL_NOT_REG() As String
            Get
                Return ResourceManager.GetString("SPL_NOT_REG", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Trial Version.
        '''</summary>
        Friend Shared ReadOnly Property SPL_TRIAL() As String
            Get
                Return ResourceManager.GetString("SPL_TRIAL", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Version {0}.
        '''</summary>
        Friend Shared ReadOnly Property SPL_VERSION() As String
            Get
                Return ResourceManager.GetString("SPL_VERSION", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Your iGadget trial ends in {0} days. You can choose to send an email telling us about your experiences. Your feedback will help us improve iGadget..
        '''</summary>
        Friend Shared ReadOnly Property TRY_MESSAGE() As String
            Get
                Return ResourceManager.GetString("TRY_MESSAGE", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Thanks for trying iGadget!.
        '''</summary>
        Friend Shared ReadOnly Property TRY_THANK_YOU() As String
            Get
                Return ResourceManager.GetString("TRY_THANK_YOU", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to About iGadget.
        '''</summary>
        Friend Shared ReadOnly Property TXT_ABOUT_TITLE() As String
            Get
                Return ResourceManager.GetString("TXT_ABOUT_TITLE", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Copyright 2005-2008.
        '''</summary>
        Friend Shared ReadOnly Property TXT_COPYRIGHT() As String
            Get
                Return ResourceManager.GetString("TXT_COPYRIGHT", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to iGadget Settings.
        '''</summary>
        Friend Shared ReadOnly Property TXT_SETTINGS() As String
            Get
                Return ResourceManager.GetString("TXT_SETTINGS", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Version {0}.
        '''</summary>
        Friend Shared ReadOnly Property TXT_VERSION() As String
            Get
                Return ResourceManager.GetString("TXT_VERSION", resourceCulture)
            End Get
        End Property
    End Class
End Namespace
