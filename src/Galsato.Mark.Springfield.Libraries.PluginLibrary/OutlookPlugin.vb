Imports System.IO
Imports Outlook = Microsoft.Office.Interop.Outlook

''' <summary>
''' Base of the plugins that read the mail client. It opens the client and a session on creation,
''' with the profile the Preferences name (or the client's own profile prompt), and starts and
''' stops the ClickYes helper, which answers the client's security prompts, as the Preferences say.
''' </summary>
Public Class OutlookPlugin
    Inherits BasePlugin

    ''' <summary>
    ''' Left as Nothing when the session could not be opened; the error has been logged.
    ''' </summary>
    <CLSCompliant(False)> Protected oApp As Outlook.Application
    <CLSCompliant(False)> Protected oNS As Outlook.NameSpace

    ' The helper's window class and the message that suspends (0) or resumes (1) it.
    Private Const CLICKYES_CLASS As String = "EXCLICKYES_WND"
    Private Const CLICKYES_MESSAGE As String = "CLICKYES_SUSPEND_RESUME"
    Private Const WM_CLOSE As Integer = &H10

    Private Declare Auto Function FindWindow Lib "user32.dll" (ByVal lpClassName As String, ByVal lpWindowName As String) As IntPtr
    Private Declare Auto Function RegisterWindowMessage Lib "user32.dll" (ByVal lpString As String) As Integer
    Private Declare Auto Function SendMessage Lib "user32.dll" (ByVal hWnd As IntPtr, ByVal wMsg As Integer, ByVal wParam As IntPtr, ByVal lParam As IntPtr) As IntPtr

    ''' <summary>
    ''' The helper started by this program, so it is started only once.
    ''' </summary>
    Private Shared pClickYes As Process

    Public Sub New()
        MyBase.New()
        Try
            oApp = New Outlook.ApplicationClass
            Dim ns As Outlook.NameSpace = oApp.GetNamespace("MAPI")
            Dim sett As New SettingsDB
            If Boolean.Parse(sett.GetSetting(Application.ProductName, "OutlookProfilePrompt", "true")) Then
                ns.Logon("", "", True, False)
            Else
                ns.Logon(sett.GetSetting(Application.ProductName, "OutlookProfile", ""), "", False, False)
            End If
            oNS = ns
        Catch ex As Exception
            LogFile.WriteLog("OutlookPlugin.New", ex.Message, True, True)
        End Try
    End Sub

    ''' <summary>
    ''' Readies ClickYes before the client's items are read, when the Preferences say to use it:
    ''' launches it if they ask for that and it is not running but is at the given place, and
    ''' resumes it.
    ''' Returns the helper's window (IntPtr.Zero if none), for ClickYesStop.
    ''' </summary>
    Protected Function ClickYesStart() As IntPtr
        Dim hWnd As IntPtr = IntPtr.Zero
        Try
            Dim sett As New SettingsDB
            Dim bUse As Boolean = Boolean.Parse(sett.GetSetting(Application.ProductName, "UseClickYes", "false"))
            Dim bLaunch As Boolean = Boolean.Parse(sett.GetSetting(Application.ProductName, "LaunchClickYes", "false"))
            Dim sLocation As String = sett.GetSetting(Application.ProductName, "ClickYesLocation", "")
            Dim bWindows As Boolean = (Environment.OSVersion.Platform = PlatformID.Win32NT)
            If bUse Then
                If bWindows Then hWnd = FindWindow(CLICKYES_CLASS, Nothing)
                If bLaunch AndAlso hWnd = IntPtr.Zero AndAlso File.Exists(sLocation) AndAlso (pClickYes Is Nothing OrElse pClickYes.HasExited) Then
                    pClickYes = Process.Start(sLocation)
                    If bWindows Then
                        pClickYes.WaitForInputIdle(5000)
                        hWnd = FindWindow(CLICKYES_CLASS, Nothing)
                    End If
                End If
                If hWnd <> IntPtr.Zero Then
                    SendMessage(hWnd, RegisterWindowMessage(CLICKYES_MESSAGE), New IntPtr(1), IntPtr.Zero)
                End If
            End If
        Catch ex As Exception
            LogFile.WriteLog("OutlookPlugin.ClickYesStart", ex.Message, True, False)
        End Try
        Return hWnd
    End Function

    ''' <summary>
    ''' After the items are read: suspends or closes ClickYes, as the Preferences say.
    ''' </summary>
    Protected Sub ClickYesStop(ByVal hWnd As IntPtr)
        Try
            If hWnd <> IntPtr.Zero Then
                Dim sett As New SettingsDB
                If Boolean.Parse(sett.GetSetting(Application.ProductName, "DeactivateClickYes", "false")) Then
                    SendMessage(hWnd, RegisterWindowMessage(CLICKYES_MESSAGE), IntPtr.Zero, IntPtr.Zero)
                ElseIf Boolean.Parse(sett.GetSetting(Application.ProductName, "CloseClickYes", "false")) Then
                    SendMessage(hWnd, WM_CLOSE, IntPtr.Zero, IntPtr.Zero)
                End If
            End If
        Catch ex As Exception
            LogFile.WriteLog("OutlookPlugin.ClickYesStop", ex.Message, True, False)
        End Try
    End Sub

    ''' <summary>
    ''' The folder's place in the client as \\Store\Folder\Subfolder, built up through the parents.
    ''' </summary>
    <CLSCompliant(False)> Protected Function GetFolderPath(ByVal Folder As Outlook.MAPIFolder) As String
        Dim sPath As String = ""
        Dim oParent As Object = Folder
        Do While TypeOf oParent Is Outlook.MAPIFolder
            sPath = "\" & CType(oParent, Outlook.MAPIFolder).Name & sPath
            oParent = CType(oParent, Outlook.MAPIFolder).Parent
        Loop
        Return "\" & sPath
    End Function

End Class
