Imports System.ComponentModel
Imports System.Data.OleDb
Imports System.Globalization
Imports System.Windows.Forms
Imports System.Text
Imports System.Environment
Imports System.IO
Imports Galsato.Mark.Springfield.Libraries.PluginLibrary

Public Class OutlookCalendar
    Inherits OutlookPlugin

    ''' <summary>
    ''' The base name must match the embedded resource name exactly, or every GetString call
    ''' returns Nothing.
    ''' </summary>
    Dim textRes As New Resources.ResourceManager("Galsato.Mark.Springfield.Plugins.OutlookCalendarPlugin.AppText", System.Reflection.Assembly.GetExecutingAssembly)

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

#Region " Upload process code "

    ''' <summary>
    ''' The folder control has to get the plug-in's Outlook application and namespace before
    ''' RefreshFolders, since the designer leaves both as Nothing.
    ''' </summary>
    Private Sub OutlookCalendar_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ofcFolders.OutlookApp = Me.oApp
        ofcFolders.OutlookNS = Me.oNS
        ofcFolders.OutlookItemType = Outlook.OlItemType.olAppointmentItem
        ofcFolders.RefreshFolders()
        ProcessAppointments(True, False)
    End Sub

    ''' <summary>
    ''' Removes all three outputs of a sync: the per-appointment folder tree, the transfer list
    ''' in user app data and the combined .ics file. On the first failure it logs, skips the
    ''' remaining deletions and returns False.
    ''' </summary>
    Private Function DeleteCalendarsFromiPod() As Boolean
        Dim bRet As Boolean = False
        Dim sTransferFileName As String = "TransferredCalendars.xml"
        Dim sTransferfile As String = Application.UserAppDataPath & "\" & sTransferFileName
        Dim sTempCalendarDir As String = Me.iPodDrive & "Calendars\" & Application.ProductName & "\" & "Calendars"
        Try
            If Directory.Exists(sTempCalendarDir) Then
                Directory.Delete(sTempCalendarDir, True)
            End If
            If File.Exists(sTransferfile) Then
                File.Delete(sTransferfile)
            End If
            Dim sCalendarFile As String = Me.iPodDrive & "Calendars\Calendar_" & Application.ProductName & ".ics"
            If File.Exists(sCalendarFile) Then
                File.Delete(sCalendarFile)
            End If
            bRet = True
        Catch ex As Exception
            LogFile.WriteLog("OutlookCalendars.DeleteCalendarsFromiPod", ex.Message, True, True)
        End Try
        Return bRet
    End Function

    ' Get the appointments from each of the selected folders.
    Private Function ProcessAppointments(ByVal Preview As Boolean, ByVal CountOnly As Boolean) As Integer
        Dim iRet As Integer = 0
        Try
            If Preview = False OrElse Me.ShowPreview = True Then
                ' The table name must stay "appointment", because the grid's table style maps
                ' that name.
                Dim dtAppointments As New DataTable("appointment")
                ' The dummy, startdate and enddate columns are never read. Only dummy is
                ' filled, with a constant.
                dtAppointments.Columns.Add("dummy", GetType(System.String))
                dtAppointments.Columns.Add("subject", GetType(System.String))
                dtAppointments.Columns.Add("startdate", GetType(System.DateTime))
                dtAppointments.Columns.Add("starttime", GetType(System.DateTime))
                dtAppointments.Columns.Add("enddate", GetType(System.DateTime))
                dtAppointments.Columns.Add("endtime", GetType(System.DateTime))
                ' Paired with ClickYesStop below. All Outlook item access happens between the
                ' two calls.
                Dim hKey As IntPtr = Me.ClickYesStart()
                Dim sett As New SettingsDB
                Dim bSingleCalendarFiles As Boolean = Boolean.Parse(sett.GetSetting("Outlook Calendar", "SingleCalendarFiles", "false"))
                Dim bIncludePast As Boolean = Boolean.Parse(sett.GetSetting("Outlook Calendar", "IncludePastAppointments", "false"))
                Dim bIncludeRecurring As Boolean = Boolean.Parse(sett.GetSetting("Outlook Calendar", "IncludeRecurringAppointments", "true"))
                ' A setting of 0 means a two-year window rather than none. For example, 3 ends
                ' the range three days from now, and 0 ends it two years from now.
                Dim iIncludeFuture As Double = Convert.ToDouble(sett.GetSetting("Outlook Calendar", "IncludeFutureDays", "3"))
                Dim iIncludePast As Double = Convert.ToDouble(sett.GetSetting("Outlook Calendar", "IncludePastDays", "3"))
                Dim dtEnd As DateTime
                Dim dtStart As DateTime
                If iIncludeFuture = 0 Then
                    dtEnd = DateTime.Now.AddYears(2)
                Else
                    dtEnd = DateTime.Now.AddDays(iIncludeFuture)
                End If
                If bIncludePast Then
                    If iIncludePast = 0 Then
                        dtStart = DateTime.Now.AddYears(-2)
                    Else
                        dtStart = DateTime.Now.AddDays(iIncludePast * -1)
                    End If
                Else
                    ' With past appointments excluded the range starts now. The filter below
                    ' only uses the date part, so appointments earlier today still match.
                    dtStart = DateTime.Now
                End If
                Dim dtCal As DataTable
                ' A fresh control is used only to read the checked folder list and is disposed
                ' straight away.
                Dim ofcTemp As New OutlookFolderControl
                dtCal = ofcTemp.GetCheckedFolderDataSet(Outlook.OlItemType.olAppointmentItem).Tables(0)
                ofcTemp.Dispose()
                If Preview Then
                    Me.xdgAppointments.DataSource = Nothing
                End If
                If dtCal.Rows.Count > 0 Then
                    Dim bFirstLine As Boolean = True
                    Dim oFolder As Outlook.MAPIFolder
                    Dim sCalendarFile As String = ""
                    Dim sTempCalendarFile As String = ""
                    Dim sTempCalDir As String = ""
                    Dim sbCalendarData As New StringBuilder
                    If Not Preview Then
                        Dim sCalendarDir As String = Me.iPodDrive & "Calendars"
                        sTempCalDir = sCalendarDir & "\" & Application.ProductName & "\Calendars"
                        sCalendarFile = sCalendarDir & "\Calendar_" & Application.ProductName & ".ics"
                        ' Old output is wiped first, so a sync replaces what is on the iPod
                        ' instead of adding to it. The result is ignored, so a failed delete
                        ' does not stop the write.
                        DeleteCalendarsFromiPod()
                        If Directory.Exists(sCalendarDir) = False Then
                            Directory.CreateDirectory(sCalendarDir)
                        End If
                        sTempCalendarFile = sCalendarDir & "\temp_calendar.ics"
                    End If
                    For Each drFolder As DataRow In dtCal.Rows
                        If ProgressCancelled Then Exit For
                        Try
                            oFolder = oNS.GetFolderFromID(drFolder("entryid").ToString, drFolder("storeid").ToString)
                            Dim oItems As Outlook.Items
                            If oFolder.Items.Count > 0 Then
                                ' Sort items by date.
                                oItems = oFolder.Items
                                ' Outlook only honours IncludeRecurrences on a collection
                                ' already sorted by Start, so this sort must come before the
                                ' next line.
                                oItems.Sort("[Start]", False)
                                oItems.IncludeRecurrences = bIncludeRecurring
                                ' The dates use the current culture's short date format. The
                                ' fixed times widen the range to whole days: a start 3 days
                                ' back at 14:30 still matches from midnight that day.
                                Dim filter As String = "[Start] >= '" & dtStart.ToShortDateString & " 12:00 am" & "' AND [Start] <= '" & dtEnd.ToShortDateString & " 11:59 pm" & "'"
                                oItems = oItems.Restrict(filter)
                                ' The order is sorted again after Restrict, because the loop's
                                ' early exit depends on ascending Start.
                                oItems.Sort("[Start]", False)
                                For Each objItem As Object In oItems
                                    ' Keeps the UI responsive and lets a cancel click be seen
                                    ' between items.
                                    Application.DoEvents()
                                    If ProgressCancelled Then Exit For
                                    Try
                                        ' The result is discarded. An item whose properties
                                        ' cannot be read throws here and is reported by the
                                        ' catch below, before it is counted.
                                        objItem.GetType.InvokeMember("MessageClass", Reflection.BindingFlags.GetProperty, Nothing, objItem, Nothing)
                                        If TypeOf objItem Is Outlook.AppointmentItem Then
                                            Dim oAppt As Outlook.AppointmentItem = CType(objItem, Outlook.AppointmentItem)
                                            ' With recurrences included the collection can run
                                            ' on past the range, so the loop stops at the first
                                            ' start after dtEnd. This works because the items
                                            ' are in ascending order.
                                            If oAppt.Start > dtEnd Then Exit For
                                            ' Counted before the CountOnly check, so the count
                                            ' pass and the write pass agree. Synchronize uses
                                            ' this count as the progress maximum.
                                            iRet += 1
                                            If CountOnly = False Then
                                                Try
                                                    Dim sSubject As String = ""
                                                    ' A date left as Nothing is DateTime.MinValue, which
                                                    ' is what the grid shows when Outlook reports no
                                                    ' date.
                                                    Dim dtTempStart As DateTime = Nothing
                                                    Dim dtTempEnd As DateTime = Nothing
                                                    If Not oAppt.Subject Is Nothing AndAlso oAppt.Subject.Length > 0 Then
                                                        ' Subject and location combine as "Review (Room 4)".
                                                        ' With no subject this gives " (Room 4)".
                                                        sSubject = sSubject & oAppt.Subject
                                                    End If
                                                    If Not oAppt.Location Is Nothing AndAlso oAppt.Location.Length > 0 Then
                                                        sSubject = sSubject & " (" & oAppt.Location & ")"
                                                    End If
                                                    ' Outlook uses year 4501 for a date that is not set.
                                                    ' Such dates are left out of the grid here and out
                                                    ' of the file below.
                                                    If Not oAppt.Start.Year = 4501 Then dtTempStart = oAppt.Start
                                                    If Not oAppt.End.Year = 4501 Then dtTempEnd = oAppt.End
                                                    If Preview Then
                                                        Dim drAppointment As DataRow = dtAppointments.NewRow
                                                        drAppointment("dummy") = "DUMMY"
                                                        drAppointment("subject") = sSubject
                                                        drAppointment("starttime") = dtTempStart
                                                        drAppointment("endtime") = dtTempEnd
                                                        dtAppointments.Rows.Add(drAppointment)
                                                    Else
                                                        Dim sbAppointment As New StringBuilder
                                                        sbAppointment.Append("BEGIN:VCALENDAR" & vbCrLf)
                                                        sbAppointment.Append("X-WR-CALNAME;VALUE=TEXT:Calendar" & vbCrLf)
                                                        sbAppointment.Append("PRODID:-//" & Application.CompanyName & "//" & Application.ProductName & " MIMEDIR//EN" & vbCrLf)
                                                        sbAppointment.Append("VERSION:2.0" & vbCrLf)
                                                        sbAppointment.Append("METHOD:PUBLISH" & vbCrLf)
                                                        sbAppointment.Append("BEGIN:VEVENT" & vbCrLf)
                                                        sbAppointment.Append("SUMMARY:" & sSubject & vbCrLf)
                                                        If Not oAppt.Location Is Nothing AndAlso oAppt.Location.Length > 0 Then
                                                            sbAppointment.Append("LOCATION:" & oAppt.Location & vbCrLf)
                                                        End If
                                                        ' The EntryID serves as UID, so the same Outlook
                                                        ' item keeps the same UID across syncs.
                                                        sbAppointment.Append("UID:" & oAppt.EntryID & vbCrLf)
                                                        Select Case oAppt.Sensitivity
                                                            ' Personal and Private both map to PRIVATE. Any
                                                            ' unknown value is written as PUBLIC.
                                                            Case Outlook.OlSensitivity.olConfidential : sbAppointment.Append("CLASS:CONFIDENTIAL" & vbCrLf)
                                                            Case Outlook.OlSensitivity.olNormal : sbAppointment.Append("CLASS:PUBLIC" & vbCrLf)
                                                            Case Outlook.OlSensitivity.olPersonal : sbAppointment.Append("CLASS:PRIVATE" & vbCrLf)
                                                            Case Outlook.OlSensitivity.olPrivate : sbAppointment.Append("CLASS:PRIVATE" & vbCrLf)
                                                            Case Else : sbAppointment.Append("CLASS:PUBLIC" & vbCrLf)
                                                        End Select
                                                        If Not oAppt.CreationTime.Year = 4501 Then sbAppointment.Append("CREATED:" & Utilities.ConvertToiCalDateTime(oAppt.CreationTime) & vbCrLf)
                                                        If Not oAppt.Start.Year = 4501 Then sbAppointment.Append("DTSTART:" & Utilities.ConvertToiCalDateTime(oAppt.Start) & vbCrLf)
                                                        If Not oAppt.End.Year = 4501 Then sbAppointment.Append("DTEND:" & Utilities.ConvertToiCalDateTime(oAppt.End) & vbCrLf)
                                                        ' Importance maps to PRIORITY as high 1, normal 5,
                                                        ' low 9, and any other value 0.
                                                        Select Case oAppt.Importance
                                                            Case Outlook.OlImportance.olImportanceHigh
                                                                ' High
                                                                sbAppointment.Append("PRIORITY:1" & vbCrLf)
                                                            Case Outlook.OlImportance.olImportanceLow
                                                                ' Low
                                                                sbAppointment.Append("PRIORITY:9" & vbCrLf)
                                                            Case Outlook.OlImportance.olImportanceNormal
                                                                ' Normal
                                                                sbAppointment.Append("PRIORITY:5" & vbCrLf)
                                                            Case Else
                                                                sbAppointment.Append("PRIORITY:0" & vbCrLf)
                                                        End Select
                                                        Dim sDescription As String = ""
                                                        If Not oAppt.Location Is Nothing AndAlso oAppt.Location.Length > 0 Then
                                                            sDescription = "Location - " & oAppt.Location & vbCrLf
                                                        End If
                                                        If Not oAppt.Body Is Nothing AndAlso oAppt.Body.Length > 0 Then
                                                            sDescription = sDescription & oAppt.Body
                                                        End If
                                                        If sDescription.Length > 0 Then
                                                            sbAppointment.Append("DESCRIPTION;ENCODING=QUOTED-PRINTABLE:" & ConvertToQuotedPrintable(sDescription) & vbCrLf)
                                                        End If
                                                        If Not oAppt.Categories Is Nothing AndAlso oAppt.Categories.Length > 0 Then
                                                            sbAppointment.Append("CATEGORIES:" & oAppt.Categories & vbCrLf)
                                                        End If
                                                        If oAppt.ReminderSet = True Then
                                                            ' Determine the text for the reminder.
                                                            Dim sReminderText As String = ""
                                                            If Not oAppt.Subject Is Nothing AndAlso oAppt.Subject.Length > 0 Then
                                                                sReminderText = oAppt.Subject
                                                            End If
                                                            ' Example: a start of 10:00 with a 15-minute
                                                            ' reminder gives an alarm at 09:45.
                                                            Dim dtReminder As DateTime = oAppt.Start.AddMinutes(oAppt.ReminderMinutesBeforeStart * -1.0)
                                                            sbAppointment.Append("DALARM:" & Utilities.ConvertToiCalDateTime(dtReminder) & vbCrLf)
                                                            sbAppointment.Append("BEGIN:VALARM" & vbCrLf)
                                                            ' The same 15 minutes is written as TRIGGER:-PT15M.
                                                            sbAppointment.Append("TRIGGER:-PT" & oAppt.ReminderMinutesBeforeStart.ToString & "M" & vbCrLf)
                                                            sbAppointment.Append("ACTION:Display" & vbCrLf)
                                                            sbAppointment.Append("DESCRIPTION:" & sReminderText & vbCrLf)
                                                            sbAppointment.Append("END:VALARM" & vbCrLf)
                                                        End If
                                                        sbAppointment.Append("END:VEVENT" & vbCrLf)
                                                        sbAppointment.Append("END:VCALENDAR" & vbCrLf)
                                                        If bSingleCalendarFiles Then
                                                            Dim sDir As String = Me.GetFolderPath(oFolder)
                                                            ' Leading backslashes are removed so the Outlook
                                                            ' folder path becomes a relative folder under the
                                                            ' calendar directory.
                                                            If sDir.StartsWith("\\") Then
                                                                sDir = sDir.Substring(2)
                                                            ElseIf sDir.StartsWith("\") Then
                                                                sDir = sDir.Substring(1)
                                                            End If
                                                            sDir = Utilities.MakeValidFileSystemName(sDir, True)
                                                            Dim sTempContactDir As String = sTempCalDir & "\" & sDir
                                                            If Directory.Exists(sTempContactDir) = False Then
                                                                Directory.CreateDirectory(sTempContactDir)
                                                            End If
                                                            ' Hash codes of different EntryIDs can coincide, so
                                                            ' the name goes through MakeUniqueFileName.
                                                            sCalendarFile = sTempContactDir & "\" & oAppt.EntryID.GetHashCode.ToString & ".ics"
                                                            sCalendarFile = Utilities.MakeUniqueFileName(sCalendarFile)
                                                            Dim sw As New StreamWriter(sCalendarFile, False, Encoding.UTF8)
                                                            sw.WriteLine(sbAppointment.ToString)
                                                            sw.Close()
                                                        Else
                                                            Dim sAppt As String = sbAppointment.ToString
                                                            If bFirstLine = True Then
                                                                bFirstLine = False
                                                            Else
                                                                ' Every appointment after the first drops its
                                                                ' calendar header. The search starts at index 2,
                                                                ' past the BEGIN:VCALENDAR at 0, so it lands on
                                                                ' BEGIN:VEVENT.
                                                                Dim iTemp As Integer = sAppt.IndexOf("BEGIN", 2)
                                                                If iTemp > -1 Then
                                                                    sAppt = sAppt.Substring(iTemp)
                                                                End If
                                                            End If
                                                            ' Every appointment loses its END:VCALENDAR. A
                                                            ' single closing line is written once after the
                                                            ' loop.
                                                            Dim iEnd As Integer = sAppt.IndexOf("END:VCALENDAR")
                                                            If iEnd > -1 Then
                                                                sAppt = sAppt.Substring(0, iEnd)
                                                            End If
                                                            sbCalendarData.Append(sAppt)
                                                        End If
                                                    End If
                                                Catch ex As Exception
                                                    Dim tempException As Exception = ex.InnerException
                                                    MessageBox.Show(ex.Message, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                                                End Try
                                            End If
                                        End If
                                    Catch ex As Exception
                                        Dim tempException As Exception = ex.InnerException
                                        MessageBox.Show(ex.Message, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                                    End Try
                                Next
                            End If
                        Catch ex As Exception
                            Dim tempException As Exception = ex.InnerException
                            MessageBox.Show(ex.Message, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        End Try
                    Next
                    If Not Preview Then
                        If Not bSingleCalendarFiles Then
                            ' Here sCalendarFile is still the combined path set above, since
                            ' only single-file mode overwrites it. If nothing was appended,
                            ' the file holds only the closing line.
                            Dim sw As New StreamWriter(sCalendarFile, False, Encoding.UTF8)
                            sw.WriteLine(sbCalendarData.ToString)
                            sw.WriteLine("END:VCALENDAR")
                            sw.Close()
                            If File.Exists(sTempCalendarFile) = True Then File.Delete(sTempCalendarFile)
                        End If
                    End If
                    If Preview Then
                        Dim dvAppointments As New DataView(dtAppointments)
                        dvAppointments.AllowNew = False
                        Me.xdgAppointments.DataSource = dvAppointments
                    End If
                End If
                Me.ClickYesStop(hKey)
            End If
        Catch ex As Exception
            Dim tempException As Exception = ex.InnerException
            MessageBox.Show(ex.Message, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
        Return iRet
    End Function

    ''' <summary>
    ''' Any change to the checked folders rebuilds the preview.
    ''' </summary>
    Private Sub ofcFolders_FolderSelectionChanged() Handles ofcFolders.FolderSelectionChanged
        ProcessAppointments(True, False)
    End Sub

    ''' <summary>
    ''' Runs two passes: first a count that sets the progress range, then the write. The write
    ''' pass is skipped if nothing is in range or the user cancelled.
    ''' </summary>
    Public Overrides Sub Synchronize()
        OnMessageStart(textRes.GetString("MSG_SYNCHRONIZING"), textRes.GetString("MSG_CHECKING"), True)
        Dim total As Integer = ProcessAppointments(False, True)
        OnMessageStop()
        If total > 0 AndAlso Not MyBase.ProgressCancelled Then
            OnProgressStart(textRes.GetString("MSG_SYNCHRONIZING"), textRes.GetString("MSG_SYNCING"), 0, total, 0, True)
            ProcessAppointments(False, False)
            OnProgressStop()
        End If
    End Sub

    Public Overrides Function GetSettingsControl() As PluginSettingsControl
        Dim ctl As New Settings
        Return ctl
    End Function

    Public Overrides Sub RemoveDataFromiPod()
        DeleteCalendarsFromiPod()
    End Sub

#End Region

    ''' <summary>
    ''' With the preview hidden, the folder tree takes the whole control.
    ''' </summary>
    Protected Overrides Sub ShowPreviewChanged()
        xdgAppointments.Visible = MyBase.ShowPreview
        splSplitter.Visible = MyBase.ShowPreview
        If MyBase.ShowPreview Then
            ofcFolders.Dock = DockStyle.Top
        Else
            ofcFolders.Dock = DockStyle.Fill
        End If
    End Sub

#Region " Helper functions"

    ''' <summary>
    ''' Encodes the UTF-8 bytes as quoted-printable and folds lines at 76 characters. A null
    ''' input is returned as is. On any error the input comes back unencoded.
    ''' </summary>
    Private Function ConvertToQuotedPrintable(ByVal InString As String) As String
        Dim sRet As String
        Try
            If Not InString Is Nothing Then
                Dim iPos As Integer = 0
                Dim sb As New StringBuilder
                ' Loop through the input string and convert any non-printable characters, spaces and '='.
                Dim ByteArray() As Byte = System.Text.Encoding.UTF8.GetBytes(InString)
                For Each bChar As Byte In ByteArray
                    ' Space (32), control bytes, all non-ASCII bytes and '=' become "=XX". For
                    ' example, "é" becomes "=C3=A9" and a space becomes "=20".
                    If (bChar < 33 OrElse bChar > 126) Or bChar = &H3D Then
                        ' Non-printable character or '='
                        sb.Append("=" & bChar.ToString("X").PadLeft(2, "0"c))
                    Else
                        ' Printable
                        sb.Append(System.Text.Encoding.UTF8.GetString(New Byte() {bChar}))
                    End If
                Next
                Dim sOut As String = sb.ToString
                ' Limit string to no more than 76 characters per line.
                sb = New StringBuilder
                Do Until iPos >= sOut.Length
                    Dim iLength As Integer
                    ' Fewer than 75 characters remain, so the rest goes out as the last line
                    ' with no soft break.
                    If iPos + 75 > sOut.Length Then
                        sb.Append(sOut.Substring(iPos))
                        iPos += 75
                    Else
                        ' Looks for an '=' in the last three characters of the chunk, so an
                        ' "=XX" escape is not split across lines. Example: an '=' at offset 1
                        ' of that window gives 75 - (3 - 1) = 73, and the line ends just
                        ' before it.
                        iLength = sOut.Substring(iPos + 72, 3).LastIndexOf("=")
                        If iLength = -1 Then
                            iLength = 75
                        Else
                            iLength = 75 - (3 - iLength)
                        End If
                        sb.Append(sOut.Substring(iPos, iLength))
                        ' The 75 characters plus the soft break "=" make the 76-character
                        ' limit.
                        sb.Append("=" & vbCrLf)
                        iPos += iLength
                    End If
                Loop
                sRet = sb.ToString
            Else
                sRet = InString
            End If
        Catch ex As Exception
            sRet = InString
        End Try
        Return sRet
    End Function

    ''' <summary>
    ''' Returns the UTF-8 bytes as Base64. Both null input and any failure give an empty string.
    ''' </summary>
    Private Function ConvertToBase64(ByVal inString As String) As String
        Dim sRet As String
        Try
            If Not inString Is Nothing Then
                sRet = Convert.ToBase64String(System.Text.Encoding.UTF8.GetBytes(inString))
            Else
                sRet = ""
            End If
        Catch ex As Exception
            sRet = ""
        End Try
        Return sRet
    End Function

#End Region

End Class
