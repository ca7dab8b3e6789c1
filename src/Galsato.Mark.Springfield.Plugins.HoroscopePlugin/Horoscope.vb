' Lets the user tick zodiac signs, keeps those choices in an XML data set file under DataPath, and
' on sync downloads a daily forecast page for each ticked sign and day. It cuts the forecast text
' out of each page and writes it as a note under a "Horoscopes" directory on iPodDrive. A preview
' path fetches one day for the sign selected in the list and shows it in the text box. The ds
' table is built by the constructor before Load reads it, and days must be set by ReadSettings
' before a sync uses it.
Imports Galsato.Mark.Springfield.Libraries.PluginLibrary
Imports System.Resources
Imports System.Reflection

Public Class Horoscope

    ''' <summary>
    ''' Controls are created first, then the data is loaded or built, so ds exists before Load fills
    ''' the sign list from it.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        Me.AfterInitialize()
    End Sub

    ''' <summary>
    ''' Path of the XML file; set in AfterInitialize and reused by Save.
    ''' </summary>
    Dim dbFile As String
    ''' <summary>
    ''' Holds the sign rows and their "select" flags; only ds.Tables(0) is ever read.
    ''' </summary>
    Dim ds As DataSet
    ''' <summary>
    ''' Stays 0 until ReadSettings runs, and with 0 the day loop in ProcessHoroscopes runs no times.
    ''' </summary>
    Dim days As Integer

    Dim textRes As New ResourceManager( _
        "Galsato.Mark.Springfield.Plugins.HoroscopePlugin.AppText", _
        Assembly.GetExecutingAssembly())

    ''' <summary>
    ''' Reads an existing file together with its schema, or builds a new table; the new table is not
    ''' saved here and is first written when a check box changes.
    ''' </summary>
    Private Sub AfterInitialize()
        ds = New DataSet
        dbFile = DataPath & "\Horoscope.xml"
        If System.IO.File.Exists(dbFile) Then
            ds.ReadXml(dbFile, XmlReadMode.ReadSchema)
            'For Upgrade
            UpgradeData()
        Else
            ' The table name carries the version, so ProductVersion "1.2.3" gives "v1_2_3";
            ' UpgradeData compares against this name.
            Dim dt As New DataTable("v" & Me.ProductVersion.Replace(".", "_"))

            dt.Columns.Add(New DataColumn("id", Type.GetType("System.Int32")))
            dt.Columns.Add(New DataColumn("select", Type.GetType("System.Boolean")))
            dt.Columns.Add(New DataColumn("sign", Type.GetType("System.String")))
            dt.Columns.Add(New DataColumn("daterange", Type.GetType("System.String")))

            ds.Tables.Add(dt)

            ' Ids run from 1 to 12 in order, and every sign starts unticked.
            ds.Tables(0).Rows.Add(New Object() {1, False, "Aries", "March 21 - April 19"})
            ds.Tables(0).Rows.Add(New Object() {2, False, "Taurus", "April 20 - May 20"})
            ds.Tables(0).Rows.Add(New Object() {3, False, "Gemini", "May 21 - June 20"})
            ds.Tables(0).Rows.Add(New Object() {4, False, "Cancer", "June 21 - July 22"})
            ds.Tables(0).Rows.Add(New Object() {5, False, "Leo", "July 23 - August 22"})
            ds.Tables(0).Rows.Add(New Object() {6, False, "Virgo", "August 23 - September 22"})
            ds.Tables(0).Rows.Add(New Object() {7, False, "Libra", "September 23 - October 22"})
            ds.Tables(0).Rows.Add(New Object() {8, False, "Scorpio", "October 23 - November 21"})
            ds.Tables(0).Rows.Add(New Object() {9, False, "Sagittarius", "November 22 - December 21"})
            ds.Tables(0).Rows.Add(New Object() {10, False, "Capricorn", "December 22 - January 19"})
            ds.Tables(0).Rows.Add(New Object() {11, False, "Aquarius", "January 20 - February 18"})
            ds.Tables(0).Rows.Add(New Object() {12, False, "Pisces", "February 19 - March 20"})
        End If
    End Sub

    ''' <summary>
    ''' Each item shows text such as "Aries (March 21 - April 19)", while its Tag keeps the bare
    ''' sign name for row lookup and the download URL.
    ''' </summary>
    Private Sub Horoscope_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim lviSign As ListViewItem
        For Each dr As DataRow In ds.Tables(0).Rows
            lviSign = New ListViewItem
            lviSign.Text = dr("sign") + " (" + dr("daterange") + ")"
            lviSign.Tag = dr("sign")
            lviSign.Checked = Convert.ToBoolean(dr("select"))
            Me.lvwSigns.Items.Add(lviSign)
        Next

        Me.ReadSettings()

    End Sub
    ''' <summary>
    ''' Renames a loaded table to the current version name and rewrites the file only when the names
    ''' differ.
    ''' </summary>
    Private Sub UpgradeData()
        Dim newName As String = "v" & Me.ProductVersion.Replace(".", "_")

        If ds.Tables(0).TableName <> newName Then
            ds.Tables(0).TableName = newName
            Save()
        End If
    End Sub
    ''' <summary>
    ''' A full sync clears the Horoscopes directory and rewrites notes for each ticked sign over the
    ''' configured number of days.
    ''' </summary>
    Public Overrides Sub Synchronize()

        ProcessHoroscopes(False)

    End Sub
    Public Overrides Sub RemoveDataFromiPod()

        RemoveAllData()

    End Sub
    ''' <summary>
    ''' Uses the same directory name as the sync, so this removes every note the plugin wrote.
    ''' </summary>
    Private Sub RemoveAllData()
        Note.DeleteNoteDirectory(iPodDrive, "Horoscopes")
    End Sub
    Private Sub Save()
        ds.WriteXml(dbFile, XmlWriteMode.WriteSchema)
    End Sub
    ''' <summary>
    ''' With Preview True it handles only the sign selected in the list, for one day, and writes to
    ''' txtForecast. Otherwise it handles each ticked row starting from today.
    ''' </summary>
    Private Sub ProcessHoroscopes(ByVal Preview As Boolean)

        Dim Net As New Internet
        Dim retValue As String
        Dim nCount As Integer = 0
        Dim nNumSigns As Integer = 0
        Dim startTag As Integer
        Dim endTag As Integer
        Dim forecast As String

        'Get Number of selected signs
        For Each dr As DataRow In ds.Tables(0).Rows
            If Convert.ToBoolean(dr("select")) Then
                nNumSigns += 1
            End If
        Next

        Try
            OnProgressStart(textRes.GetString("MSG_SYNCING"), "", 0, nNumSigns, nCount, True)
            ' The old notes are deleted first so notes for unticked signs or past dates do not
            ' remain.
            If Not Preview Then Note.DeleteNoteDirectory(Me.iPodDrive, "Horoscopes")

            Dim dsSigns As DataSet
            If Preview Then
                txtForecast.Text = ""
                If Me.lvwSigns.SelectedItems.Count > 0 Then
                    ' Clone copies only the schema. The one new row has select True so the loop
                    ' below handles just the chosen sign.
                    dsSigns = ds.Clone
                    Dim drNew As DataRow = dsSigns.Tables(0).NewRow
                    drNew("id") = 0
                    drNew("select") = True
                    drNew("sign") = Me.lvwSigns.SelectedItems(0).Tag
                    dsSigns.Tables(0).Rows.Add(drNew)
                Else
                    ' Return still runs the Finally block, which stops the progress display.
                    Return
                End If
            Else
                ' Copy loops over a snapshot, so ticking a box during a sync does not change the
                ' rows being walked.
                dsSigns = ds.Copy()
            End If

            For Each dr As DataRow In dsSigns.Tables(0).Rows

                ' Exit Sub also leaves through Finally.
                If ProgressCancelled Then Exit Sub

                If Convert.ToBoolean(dr("select")) Then
                    nCount += 1
                    Dim sign As String = dr("sign").ToString
                    Dim initDate As DateTime
                    Dim numDays As Integer

                    If Preview Then
                        If Me.lstDates.SelectedIndex <> -1 Then
                            ' The selected item is a long date string that ReadSettings added, so
                            ' it parses back to a date.
                            initDate = DateTime.Parse(Me.lstDates.SelectedItem)
                        Else
                            initDate = Date.Today
                        End If
                        numDays = 1
                    Else
                        initDate = Date.Today
                        numDays = days
                    End If

                    ' For example, with days = 3 the loop visits today, tomorrow and the day
                    ' after.
                    For i As Integer = 1 To numDays

                        Dim curDate As Date = initDate.AddDays(i - 1)

                        OnProgressUpdate(String.Format(textRes.GetString("MSG_SYNCING_DATE"), ControlChars.CrLf, sign, curDate), nCount)

                        ' The address holds the lower-case sign and curDate as eight digits: year,
                        ' then month, then day.
                        Dim sUrl As String = "http://shine.yahoo.com/astrology/" + sign.ToLower + "/daily-extended/" + curDate.ToString("yyyyMMdd")
                        retValue = Net.WebDownloadToString(sUrl)
                        ' WebDownloadToString reports failure as text starting with "ERROR:"; that
                        ' text is logged instead of parsed.
                        If Not retValue.StartsWith("ERROR:") Then
                            Try
                                'find beginning of forecast marker
                                startTag = retValue.IndexOf("class=""astro-tab-body""")
                                If startTag = -1 Then Throw New Exception(textRes.GetString("ERR_NO_FORECAST"))
                                ' Step past the end of the opening tag so the forecast text starts
                                ' after its ">". A missing marker throws above and a missing end
                                ' tag makes Substring throw; the inner Catch reports either and
                                ' continues with the next day.
                                startTag = retValue.IndexOf(">", startTag + 1)
                                'find end of forecast marker
                                endTag = retValue.IndexOf("</div>", startTag + 1)
                                'store forecast
                                forecast = Utilities.RemoveSpecialChars(retValue.Substring(startTag + 1, endTag - (startTag + 1)))
                                If Preview = True Then
                                    txtForecast.Text = forecast
                                Else
                                    ' The note is titled by sign and placed in a subdirectory
                                    ' named by the short date, with "/" replaced by "-" so it can
                                    ' serve as a directory name.
                                    Note.TransferNoteToiPod(Me.iPodDrive, sign, forecast, "Horoscopes\" & curDate.ToShortDateString.Replace("/", "-"))
                                End If

                            Catch ex As Exception
                                ' A parse failure for one day shows a message and the loop goes on
                                ' to the next day.
                                MessageBox.Show(ex.Message, Application.ProductName)
                            End Try
                        Else
                            LogFile.WriteLog("Horoscope.ProcessHoroscopes", textRes.GetString("ERR_WEB_DOWNLOAD") + ControlChars.CrLf + retValue, True, True)
                        End If
                    Next i
                End If
            Next dr
        Catch ex As Exception
            ' Any other error ends the whole run and is logged.
            LogFile.WriteLog("Horoscope.ProcessHoroscopes", ex.Message, True, True)
        Finally
            OnProgressStop()
        End Try

    End Sub

    ''' <summary>
    ''' Finds the row by the item's Tag and saves the file right away, so each check change
    ''' persists.
    ''' </summary>
    Private Sub lvwSigns_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles lvwSigns.ItemCheck

        Dim sign As String = Me.lvwSigns.Items(e.Index).Tag
        Dim rows() As DataRow = ds.Tables(0).Select("sign = '" + sign + "' ")
        If rows.Length > 0 Then
            rows(0)("select") = e.NewValue
            Save()
        End If

    End Sub

    Public Overrides Function GetSettingsControl() As PluginSettingsControl

        Return New Settings()

    End Function

    ''' <summary>
    ''' Nothing is downloaded while the preview area is hidden.
    ''' </summary>
    Private Sub DisplayPreview()

        If Me.ShowPreview Then
            ProcessHoroscopes(True)
        End If

    End Sub

    ''' <summary>
    ''' The day count and date list are reloaded before the preview is refreshed.
    ''' </summary>
    Public Overrides Sub SettingsChanged()

        ReadSettings()
        DisplayPreview()

    End Sub

    Private Sub ReadSettings()

        Dim settings As New SettingsDB
        Dim dtNow As Date

        ' If no setting is stored, the default is 3 days. The date list then starts today and has
        ' one entry per day.
        days = Convert.ToInt32(settings.GetSetting("Horoscope", "Days", "3"))
        Me.lstDates.Items.Clear()
        For i As Integer = 0 To days - 1
            dtNow = DateTime.Today.AddDays(i)
            Me.lstDates.Items.Add(dtNow.ToLongDateString)
        Next

    End Sub

    ''' <summary>
    ''' The preview runs only when a sign is selected, so events raised by clearing the selection
    ''' are ignored.
    ''' </summary>
    Private Sub lvwSigns_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwSigns.SelectedIndexChanged

        If Me.lvwSigns.SelectedItems.Count > 0 Then
            Me.DisplayPreview()
        End If

    End Sub

    Private Sub lstDates_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstDates.SelectedIndexChanged

        ' The preview needs both a date and a sign to be selected.
        If Me.lstDates.SelectedItems.Count > 0 AndAlso Me.lvwSigns.SelectedItems.Count > 0 Then
            DisplayPreview()
        End If

    End Sub
    ''' <summary>
    ''' When the preview is off, its controls are hidden and the sign list fills the form; when it
    ''' is on, the list docks to the top.
    ''' </summary>
    Protected Overrides Sub ShowPreviewChanged()
        pnlDates.Visible = Me.ShowPreview
        txtForecast.Visible = Me.ShowPreview
        splSplitter.Visible = Me.ShowPreview
        If Me.ShowPreview Then
            lvwSigns.Dock = DockStyle.Top
        Else
            lvwSigns.Dock = DockStyle.Fill
        End If

    End Sub
End Class
