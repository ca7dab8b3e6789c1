' Keeps a list of weather locations in a DataSet saved as an XML file with its schema, shows them
' in a list view, and turns each checked location into a forecast note on the device. The Add,
' Edit and Remove handlers change rows, save at once and call RefreshData, which rebuilds the
' list. Later handlers parse the row values back from subitems: id at 1, days at 2, scale at 3,
' code at 4 and description at 5. Synchronize clears the note folder, then calls GetWeather per
' checked row; GetWeather downloads XML into the shared doc field and calls GetForecast once per
' day, which reads that same doc. Selecting a row with preview on runs GetWeather in preview mode,
' which builds no note and fills lvwPreview instead.
Imports System.IO
Imports System.Xml
Imports Microsoft.VisualBasic
Imports System.Windows.Forms
Imports Galsato.Mark.Springfield.Libraries.PluginLibrary
Imports System.Resources
Imports System.Reflection

Partial Public Class WeatherChannel

    'text resources
    Private textRes As New ResourceManager("Galsato.Mark.Springfield.Plugins.WeatherChannelPlugin.AppText", _
        Assembly.GetExecutingAssembly())

    'database
    Private dbFile As String
    ''' <summary>
    ''' Every method reads Tables(0), so the DataSet is treated as holding one table with one row
    ''' per location; the table's name follows the product version.
    ''' </summary>
    Private ds As DataSet

    ''' <summary>
    ''' Shared by GetWeather and GetForecast; each loop reassigns it before reading, so no value
    ''' from an earlier query is relied on.
    ''' </summary>
    Private items As XmlNodeList
    ''' <summary>
    ''' Holds the latest downloaded weather XML; GetForecast reads it, so GetWeather must load it
    ''' before any GetForecast call.
    ''' </summary>
    Private doc As New XmlDocument()

#Region " Control Methods "

    ''' <summary>
    ''' Designer controls are built first. AfterInitialize then loads or creates the location table;
    ''' the list view itself is filled later, on Load.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        AfterInitialize()
    End Sub

    ''' <summary>
    ''' With an existing file, the rows come from disk and the table is renamed to the current
    ''' version. Otherwise an empty table is built in memory and is written only at the first Save.
    ''' </summary>
    Private Sub AfterInitialize()
        ds = New DataSet()

        'set up database file
        dbFile = DataPath & "\Weather Channel.xml"

        'load data, if any
        If (File.Exists(dbFile)) Then
            ' ReadSchema uses the schema that Save writes, so id and days come back as Int32 and
            ' sync as Boolean instead of plain strings.
            ds.ReadXml(dbFile, XmlReadMode.ReadSchema)
            UpgradeData()
        Else
            'create new table
            Dim dt As New DataTable("v" & Me.ProductVersion.Replace(".", "_"))
            dt.Columns.Add(New DataColumn("id", System.Type.GetType("System.Int32")))
            dt.Columns.Add(New DataColumn("sync", System.Type.GetType("System.Boolean")))
            dt.Columns.Add(New DataColumn("code", System.Type.GetType("System.String")))
            dt.Columns.Add(New DataColumn("days", System.Type.GetType("System.Int32")))
            dt.Columns.Add(New DataColumn("scale", System.Type.GetType("System.String")))
            dt.Columns.Add(New DataColumn("description", System.Type.GetType("System.String")))
            ds.Tables.Add(dt)
        End If

    End Sub

    ''' <summary>
    ''' The data was already loaded in the constructor, so Load only needs to fill the list view.
    ''' </summary>
    Private Sub WeatherChannel_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'called when the plugin is loaded

        RefreshData()
    End Sub

    ''' <summary>
    ''' The only transformation is renaming the table to the current version name. The file is
    ''' rewritten only when the name actually differs, so opening a file saved by the same version
    ''' leaves it untouched.
    ''' </summary>
    Private Sub UpgradeData()
        'performs data transformations if necessary

        'get table name
        Dim tableName As String = "v" & Me.ProductVersion.Replace(".", "_")
        Dim save As Boolean = False

        'if the name does not match the current version, change the table name
        If (ds.Tables(0).TableName <> tableName) Then
            ds.Tables(0).TableName = tableName
            save = True
        End If
        'commit changes
        If (save) Then
            Me.Save()
        End If
    End Sub

    ''' <summary>
    ''' Overwrites the whole file, schema included; every add, edit, remove and check change calls
    ''' this right away, so there is no separate commit step.
    ''' </summary>
    Private Sub Save()
        'save database
        ds.WriteXml(dbFile, XmlWriteMode.WriteSchema)
    End Sub

    ''' <summary>
    ''' Only the notes on the device are removed here; the local location file stays where it is.
    ''' </summary>
    Public Overrides Sub RemoveDataFromiPod()
        'called when the user clicks on the Remove button.
        'both the plugin and its associated data are
        'about to be removed.
        RemoveAllData()
    End Sub

    ''' <summary>
    ''' This is the same note folder that Synchronize clears and GetWeather writes each location
    ''' note into.
    ''' </summary>
    Private Sub RemoveAllData()
        'deletes all notes from the iPod
        Note.DeleteNoteDirectory(iPodDrive, "Weather Channel")
    End Sub

    ''' <summary>
    ''' The list is rebuilt from scratch in table row order. Item text is left empty, which is why
    ''' the id lands at subitem index 1 and later handlers read from that position.
    ''' </summary>
    Private Sub RefreshData()
        'populates data into the listview control
        Dim lvi As ListViewItem
        ' Starts as False, so the first row is white, the second gets the tinted color, and so on.
        Dim bAlternate As Boolean = False

        'clear current data
        lvwItems.Items.Clear()

        'iterate through all data rows
        For Each dr As DataRow In ds.Tables(0).Rows
            'create listviewitem
            lvi = New ListViewItem("")
            ' Edit, Remove and ItemCheck all parse this subitem back with Integer.Parse to find
            ' the row again.
            lvi.SubItems.Add(dr("id").ToString())
            lvi.SubItems.Add(dr("days").ToString())
            lvi.SubItems.Add(dr("scale").ToString())
            lvi.SubItems.Add(dr("code").ToString())
            lvi.SubItems.Add(dr("description").ToString())

            'set alternating color scheme
            lvi.Checked = Convert.ToBoolean(dr("sync"))
            If (bAlternate) Then
                lvi.BackColor = Color.FromArgb(237, 243, 254)
            Else
                lvi.BackColor = Color.White
            End If
            bAlternate = Not bAlternate

            'turn on styles for sub items
            lvi.UseItemStyleForSubItems = True
            'add to listview
            lvwItems.Items.Add(lvi)
        Next

    End Sub

    ''' <summary>
    ''' Acts only on the first selected item. The row is looked up by id, its values are copied into
    ''' the dialog, and they are written back and saved only when the dialog returns OK.
    ''' </summary>
    Public Overrides Sub EditButtonClicked()
        'called when the user clicks the Edit button

        If (lvwItems.SelectedItems.Count > 0) Then
            Dim id As Integer = Integer.Parse(lvwItems.SelectedItems(0).SubItems(1).Text)
            ' A filter such as "id = 7"; if no row matches, nothing is shown and nothing changes.
            Dim drs As DataRow() = ds.Tables(0).Select("id = " & id.ToString())
            If (drs.Length > 0) Then
                Dim dr As DataRow = drs(0)
                Dim edit As New Edit()
                edit.Code = dr("code").ToString()
                edit.Days = Convert.ToInt32(dr("days"))
                edit.TemperatureScale = dr("scale").ToString()
                edit.Description = dr("description").ToString()

                If (edit.ShowDialog() = DialogResult.OK) Then
                    dr("code") = edit.Code
                    dr("days") = edit.Days
                    dr("scale") = edit.TemperatureScale
                    dr("description") = edit.Description
                    Save()
                    RefreshData()
                End If

                edit.Dispose()
            End If
        End If
    End Sub

    ''' <summary>
    ''' The new id is the highest existing id plus one, e.g. ids 2, 5 and 9 give 10, and an empty
    ''' table gives 1. The dialog is disposed whether or not OK was chosen.
    ''' </summary>
    Public Overrides Sub AddButtonClicked()
        'called when the user clicks the Add button

        Dim edit As New Edit()
        If (edit.ShowDialog() = DialogResult.OK) Then

            Dim Id As Integer = 0
            ' The empty filter selects every row, and sorting by id descending puts the largest id
            ' first.
            Dim drsID As DataRow() = ds.Tables(0).Select("", "id DESC")
            If (drsID.Length > 0) Then
                ' Index 0 is the id column in the layout that AfterInitialize creates.
                Id = Convert.ToInt32(drsID(0)(0))
            End If
            Id += 1

            Dim dr As DataRow
            dr = ds.Tables(0).NewRow()

            'Id, Sync, Code, Days, Scale, Description
            dr("id") = Id
            dr("code") = edit.Code
            dr("days") = edit.Days
            dr("scale") = edit.TemperatureScale
            dr("description") = edit.Description
            ' New locations start checked, so they are included in the next Synchronize.
            dr("sync") = True


            ds.Tables(0).Rows.Add(dr)
            Save()
            RefreshData()
        End If
        edit.Dispose()
    End Sub

    ''' <summary>
    ''' The confirmation text comes from the MSG_VERIFY_REMOVE format string with the row's
    ''' description filled in; the row is removed only when the user answers Yes.
    ''' </summary>
    Public Overrides Sub RemoveButtonClicked()
        'called when the user clicks the Remove button

        If (lvwItems.SelectedItems.Count > 0) Then
            'get id from selected item
            Dim id As Integer = Integer.Parse(lvwItems.SelectedItems(0).SubItems(1).Text)

            'retrieve data row
            Dim drs As DataRow() = ds.Tables(0).Select("id = " & id.ToString())
            If (drs.Length > 0) Then

                'verify removal
                If (MessageBox.Show(String.Format(textRes.GetString("MSG_VERIFY_REMOVE"), drs(0)("description").ToString()), Application.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes) Then
                    drs(0).Delete()
                    Save()
                    RefreshData()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs in two passes: the first counts checked rows to size the progress bar, the second
    ''' fetches and writes one note per checked row.
    ''' </summary>
    Public Overrides Sub Synchronize()
        'must override this method to synchronize your data
        'to the iPod.  during synchronization, update your
        'progress using the methods "OnProgress*" defined
        'in the base class.

        'controls progress bar and status text
        Dim Current As Integer = 0
        ' e.g. with four rows of which three are checked, Total is 3 and Current runs from 1 to 3
        ' as the notes are written.
        Dim Total As Integer = 0

        'determine how many locations are selected
        For Each dr As DataRow In ds.Tables(0).Rows
            If (Convert.ToBoolean(dr("sync"))) Then
                Total += 1
            End If
        Next

        Try
            'initialize progress
            OnProgressStart(textRes.GetString("MSG_SYNCHRONIZING"), textRes.GetString("MSG_SYNC_LOC"), 0, Total, Current, True)

            ' The folder is cleared before writing, so locations that were unchecked or removed
            ' since the last sync leave no old note behind.
            Note.DeleteNoteDirectory(iPodDrive, "Weather Channel")

            'iterate through all weather locations
            For Each dr As DataRow In ds.Tables(0).Rows
                'check to see that user hasn't cancelled synchronization
                If (Not ProgressCancelled) Then
                    ' Once ProgressCancelled is set, the loop still walks the remaining rows but
                    ' fetches nothing more for them.
                    If (Convert.ToBoolean(dr("sync"))) Then
                        'update status
                        Current += 1
                        OnProgressUpdate(textRes.GetString("MSG_SYNC_LOC") & ControlChars.CrLf & dr("description").ToString(), Current)
                        ' Preview False makes GetWeather build the full note and transfer it under
                        ' the location's description.
                        GetWeather(dr("description").ToString(), dr("code").ToString(), Convert.ToInt32(dr("days")), dr("scale").ToString(), False)
                    End If
                End If
            Next
        Catch ex As Exception
            ' An exception ends the pass for the remaining locations and is logged; the Finally
            ' block still stops the progress display.
            LogFile.WriteLog("WeatherChannelPlugin.WeatherChannel.Synchronize", ex.Message, True, True)
        Finally
            'cleanup
            OnProgressStop()
        End Try

    End Sub

    ''' <summary>
    ''' The inner Try shows download and parse errors in a message box, while the outer Try logs
    ''' anything raised before it. With Preview False a note is built and transferred; with Preview
    ''' True only forecast rows are added to lvwPreview, through GetForecast.
    ''' </summary>
    Private Sub GetWeather(ByVal Description As String, ByVal LocationCode As String, ByVal Days As Integer, ByVal Scale As String, ByVal Preview As Boolean)
        'downloads weather information for the
        'specified location

        Dim tempFormat As String
        Dim distFormat As String
        Dim speedFormat As String
        Dim pressFormat As String
        Dim precipFormat As String

        Dim i As Internet
        i = New Internet()

        Try
            'set scale
            If (Scale.ToUpper() = "METRIC") Then
                ' The comparison ignores case, so "metric" and "Metric" both match; any other
                ' value, empty included, gets the imperial codes F, m, m and i.
                tempFormat = "C"
                distFormat = "k"
                speedFormat = "k"
                precipFormat = "m"
            Else
                tempFormat = "F"
                distFormat = "m"
                speedFormat = "m"
                precipFormat = "i"
            End If


            Try
                'form url
                Dim url As String = "http://xml.weather.com/weather/local/" & LocationCode & "?cc=*&dayf=" & Days.ToString()
                If (tempFormat.Length > 0) Then
                    url &= "&ut=" & tempFormat
                End If
                If (distFormat.Length > 0) Then
                    url &= "&ud=" & distFormat
                End If
                If (speedFormat.Length > 0) Then
                    url &= "&us=" & speedFormat
                End If
                If (precipFormat.Length > 0) Then
                    url &= "&up=" & precipFormat
                End If

                Dim weatherData As String
                weatherData = i.WebDownloadToString(url)
                ' The response is checked in order for the "ERROR:" prefix, then for "Invalid
                ' location" text, then for an XML declaration, and it is parsed only if all three
                ' checks pass.
                If Not weatherData.StartsWith("ERROR:") Then
                    If (weatherData.IndexOf("Invalid location") = -1) Then
                        'if it is xml, parse
                        If (weatherData.StartsWith("<?xml")) Then

                            'default values for preview
                            Dim tempScale As String = "F"
                            Dim distScale As String = "mi"
                            Dim speedScale As String = "mph"
                            Dim pressScale As String = "in"
                            Dim precipScale As String = "in"

                            'load data
                            doc.XmlResolver = Nothing
                            doc.LoadXml(weatherData)
                            Dim sb As New System.Text.StringBuilder()

                            If (Not Preview) Then
                                'pull head data
                                items = doc.GetElementsByTagName("head")
                                For Each item As XmlNode In items
                                    'keep form from locking up
                                    Application.DoEvents()

                                    tempScale = item.SelectSingleNode("ut").InnerText
                                    distScale = item.SelectSingleNode("ud").InnerText
                                    speedScale = item.SelectSingleNode("us").InnerText
                                    pressScale = item.SelectSingleNode("up").InnerText
                                    precipScale = item.SelectSingleNode("ur").InnerText
                                Next

                                'pull location information
                                items = doc.GetElementsByTagName("loc")
                                For Each item As XmlNode In items
                                    'keep form from locking up
                                    Application.DoEvents()

                                    'get weather data
                                    Dim Name As String = item.SelectSingleNode("dnam").InnerText
                                    Dim lTime As String = item.SelectSingleNode("tm").InnerText
                                    Dim sunr As String = item.SelectSingleNode("sunr").InnerText
                                    Dim suns As String = item.SelectSingleNode("suns").InnerText
                                    Dim zone As String = item.SelectSingleNode("zone").InnerText

                                    sb.Append(Name & System.Environment.NewLine)
                                    sb.Append(lTime & System.Environment.NewLine)
                                    sb.Append(System.Environment.NewLine)
                                    sb.Append(textRes.GetString("OUT_SUNRISE") & ": " & sunr & System.Environment.NewLine)
                                    sb.Append(textRes.GetString("OUT_SUNSET") & ": " & suns & System.Environment.NewLine)
                                Next

                                'pull current conditions
                                items = doc.GetElementsByTagName("cc")
                                For Each item As XmlNode In items
                                    'keep form from locking up
                                    Application.DoEvents()

                                    'get weather data
                                    Dim lup As String = item.SelectSingleNode("lsup").InnerText
                                    Dim Obs As String = item.SelectSingleNode("obst").InnerText
                                    Dim Temp As String = item.SelectSingleNode("tmp").InnerText
                                    Dim Feel As String = item.SelectSingleNode("flik").InnerText
                                    Dim Cond As String = item.SelectSingleNode("t").InnerText
                                    ' These are relative child paths. If a node is missing,
                                    ' SelectSingleNode returns Nothing, InnerText then throws, and
                                    ' the inner Catch shows that message.
                                    Dim Barom As String = item.SelectSingleNode("bar/r").InnerText
                                    Dim Direc As String = item.SelectSingleNode("bar/d").InnerText
                                    Dim wSpeed As String = item.SelectSingleNode("wind/s").InnerText
                                    Dim wGust As String = item.SelectSingleNode("wind/gust").InnerText
                                    Dim wDir As String = item.SelectSingleNode("wind/d").InnerText
                                    Dim wCond As String = item.SelectSingleNode("wind/t").InnerText

                                    ' Values of "N/A" get no unit. The note keeps the literal
                                    ' text "&deg;", so "72" becomes "72&deg;F". The preview
                                    ' swaps it for the degree sign.
                                    If (Temp <> "N/A") Then
                                        Temp &= "&deg;" & tempScale
                                    End If
                                    If (Feel <> "N/A") Then
                                        Feel &= "&deg;" & tempScale
                                    End If
                                    If (Barom <> "N/A") Then
                                        Barom &= " " & pressScale
                                    End If
                                    If (wSpeed <> "N/A") Then
                                        wSpeed &= " " & speedScale
                                    End If
                                    If (wGust <> "N/A") Then
                                        wGust &= " " & speedScale
                                    End If

                                    sb.Append(textRes.GetString("OUT_CURRENT") & System.Environment.NewLine)
                                    sb.Append(lup & System.Environment.NewLine)
                                    sb.Append(Obs & System.Environment.NewLine)
                                    sb.Append("--------------" & System.Environment.NewLine)
                                    sb.Append(Cond & System.Environment.NewLine)
                                    sb.Append(textRes.GetString("OUT_TEMP") & ": " & Temp & System.Environment.NewLine)
                                    sb.Append(textRes.GetString("OUT_FEELS_LIKE") & ": " & Feel & System.Environment.NewLine)
                                    sb.Append(textRes.GetString("OUT_BAROMETER") & ": " & Barom & " (" & Direc & ")" & System.Environment.NewLine)
                                    sb.Append(textRes.GetString("OUT_WIND") & ": " & wSpeed & " " & wCond & System.Environment.NewLine)
                                    sb.Append(textRes.GetString("OUT_WIND_GUSTS") & ": " & wGust & System.Environment.NewLine)
                                    sb.Append(System.Environment.NewLine)
                                Next

                            End If
                            'pull forecast

                            For dayIndex As Integer = 0 To Days - 1
                                If (Not Preview) Then
                                    sb.Append(GetForecast(dayIndex, False) & System.Environment.NewLine)
                                Else
                                    ' The returned text is discarded because, in preview mode,
                                    ' GetForecast adds its row to lvwPreview directly.
                                    GetForecast(dayIndex, True)
                                End If
                            Next
                            If (Not Preview) Then

                                ' The note is titled with the location's description and placed in
                                ' the "Weather Channel" folder.
                                Note.TransferNoteToiPod(iPodDrive, Description, sb.ToString(), "Weather Channel")
                            End If

                        Else
                            'display error message
                            MessageBox.Show(textRes.GetString("ERR_INVALID_LOCATION"), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        End If
                    Else
                        'display invalid message
                        MessageBox.Show(String.Format(textRes.GetString("ERR_FORECAST_NA"), Description), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)

                    End If
                Else
                    ' Substring(6) drops the six-character "ERROR:" prefix, e.g. "ERROR:Timed out"
                    ' is shown as "Timed out".
                    MessageBox.Show(weatherData.Substring(6), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
            Catch ex As Exception
                'display error message
                MessageBox.Show(ex.Message, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End Try
        Catch ex As Exception
            LogFile.WriteLog("WeatherChannel.GetWeather", ex.Message, True, True)
        End Try

    End Sub

    ''' <summary>
    ''' Rereads the unit labels, then walks every day element whose d attribute equals DayIncrement.
    ''' It returns note text, or with Preview True adds a row to lvwPreview and returns an empty
    ''' string. On any exception it logs and returns "", e.g. when d is not an integer.
    ''' </summary>
    Private Function GetForecast(ByVal DayIncrement As Integer, ByVal Preview As Boolean) As String
        'returns the forecast for the supplied day,
        'which is determined from the current day

        Dim tempScale As String = "F"
        Dim distScale As String = "mi"
        Dim speedScale As String = "mph"
        Dim pressScale As String = "in"
        Dim precipScale As String = "in"

        Dim sb As New Text.StringBuilder()

        Try
            'load head data 
            items = doc.GetElementsByTagName("head")
            For Each item As XmlNode In items
                'keep form from locking up
                Application.DoEvents()

                tempScale = item.SelectSingleNode("ut").InnerText
                distScale = item.SelectSingleNode("ud").InnerText
                speedScale = item.SelectSingleNode("us").InnerText
                pressScale = item.SelectSingleNode("up").InnerText
                precipScale = item.SelectSingleNode("ur").InnerText
            Next

            'pull forecast data
            items = doc.GetElementsByTagName("day")
            For Each itemDay As XmlNode In items
                ' If no day element matches the index, the method returns an empty string without
                ' error; if several match, each one is appended in turn.
                Dim d As String = itemDay.Attributes.GetNamedItem("d").InnerText

                'if day matches specified increment
                If (Integer.Parse(d) = DayIncrement) Then
                    Dim Dat As String = itemDay.Attributes.GetNamedItem("t").InnerText
                    Dim datz As String = itemDay.Attributes.GetNamedItem("dt").InnerText
                    Dim hi As String = itemDay.SelectSingleNode("hi").InnerText
                    Dim low As String = itemDay.SelectSingleNode("low").InnerText
                    Dim sunr As String = itemDay.SelectSingleNode("sunr").InnerText
                    Dim suns As String = itemDay.SelectSingleNode("suns").InnerText

                    ' Same rule as the current conditions: "N/A" is left bare, while any other
                    ' value gets the literal "&deg;" and the unit.
                    If (hi <> "N/A") Then
                        hi &= "&deg;" & tempScale
                    End If
                    If (low <> "N/A") Then
                        low &= "&deg;" & tempScale
                    End If

                    If (Not Preview) Then
                        sb.Append(Dat & System.Environment.NewLine)
                        sb.Append(datz & System.Environment.NewLine)
                        sb.Append("--------------" & System.Environment.NewLine)
                        sb.Append(textRes.GetString("OUT_HIGH") & ": " & hi & System.Environment.NewLine)
                        sb.Append(textRes.GetString("OUT_LOW") & ": " & low & System.Environment.NewLine)
                        sb.Append(textRes.GetString("OUT_SUNRISE") & ": " & sunr & System.Environment.NewLine)
                        sb.Append(textRes.GetString("OUT_SUNSET") & ": " & suns & System.Environment.NewLine)
                    End If
                    ' Each day has part children whose p attribute is "d" or "n"; any other value
                    ' is ignored. The variables start empty, so a missing part leaves its preview
                    ' cells blank.
                    Dim Parts As XmlNodeList = itemDay.SelectNodes("part")
                    Dim Day As String = ""
                    Dim wspeedd As String = ""
                    Dim wgustd As String = ""
                    Dim wdird As String = ""
                    Dim wcondd As String = ""
                    Dim percipd As String = ""
                    Dim humidd As String = ""
                    Dim Night As String = ""
                    Dim wspeedn As String = ""
                    Dim wgustn As String = ""
                    Dim wdirn As String = ""
                    Dim wcondn As String = ""
                    Dim percipn As String = ""
                    Dim humidn As String = ""

                    For Each Item As XmlNode In Parts
                        Dim cDayOrNight As String = Item.Attributes.GetNamedItem("p").InnerText

                        If (cDayOrNight = "d") Then
                            'this is day
                            Day = Item.SelectSingleNode("t").InnerText
                            wspeedd = Item.SelectSingleNode("wind/s").InnerText
                            wgustd = Item.SelectSingleNode("wind/gust").InnerText
                            wdird = Item.SelectSingleNode("wind/d").InnerText
                            wcondd = Item.SelectSingleNode("wind/t").InnerText
                            percipd = Item.SelectSingleNode("ppcp").InnerText
                            humidd = Item.SelectSingleNode("hmid").InnerText

                            If (wspeedd <> "N/A") Then
                                wspeedd &= " " & speedScale
                            End If
                            If (wgustd <> "N/A") Then
                                wgustd &= " " & speedScale
                            End If
                            ' Precipitation chance and humidity get a percent sign, e.g. "30"
                            ' becomes "30%".
                            If (percipd <> "N/A") Then
                                percipd &= "%"
                            End If
                            If (humidd <> "N/A") Then
                                humidd &= "%"
                            End If

                            If (Not Preview) Then
                                sb.Append(System.Environment.NewLine & textRes.GetString("OUT_DAY") & ":" & System.Environment.NewLine)
                                sb.Append(Day & System.Environment.NewLine)
                                sb.Append(textRes.GetString("OUT_WIND") & ": " & wspeedd & " " & wcondd & System.Environment.NewLine)
                                sb.Append(textRes.GetString("OUT_WIND_GUSTS") & ": " & wgustd & System.Environment.NewLine)
                                sb.Append(textRes.GetString("OUT_PERCIP") & ": " & percipd & System.Environment.NewLine)
                                sb.Append(textRes.GetString("OUT_HUMIDITY") & ": " & humidd & System.Environment.NewLine)
                            End If

                        End If
                        If (cDayOrNight = "n") Then
                            'this is night
                            Night = Item.SelectSingleNode("t").InnerText
                            wspeedn = Item.SelectSingleNode("wind/s").InnerText
                            wgustn = Item.SelectSingleNode("wind/gust").InnerText
                            wdirn = Item.SelectSingleNode("wind/d").InnerText
                            wcondn = Item.SelectSingleNode("wind/t").InnerText
                            percipn = Item.SelectSingleNode("ppcp").InnerText
                            humidn = Item.SelectSingleNode("hmid").InnerText

                            If (wspeedn <> "N/A") Then
                                wspeedn &= " " & speedScale
                            End If
                            If (wgustn <> "N/A") Then
                                wgustn &= " " & speedScale
                            End If
                            If (percipn <> "N/A") Then
                                percipn &= "%"
                            End If
                            If (humidn <> "N/A") Then
                                humidn &= "%"
                            End If

                            If (Not Preview) Then

                                sb.Append(System.Environment.NewLine & textRes.GetString("OUT_NIGHT") & ":" & System.Environment.NewLine)
                                sb.Append(Night & System.Environment.NewLine)
                                sb.Append(textRes.GetString("OUT_WIND") & ": " & wspeedn & " " & wcondn & System.Environment.NewLine)
                                sb.Append(textRes.GetString("OUT_WIND_GUSTS") & ": " & wgustn & System.Environment.NewLine)
                                sb.Append(textRes.GetString("OUT_PERCIP") & ": " & percipn & System.Environment.NewLine)
                                sb.Append(textRes.GetString("OUT_HUMIDITY") & ": " & humidn & System.Environment.NewLine)
                            End If
                        End If
                    Next

                    ' The preview row holds, in order, the day name, high, low, day conditions,
                    ' day precipitation, night conditions and night precipitation. The high and
                    ' low show a real degree sign instead of "&deg;".
                    If (Preview) Then
                        Dim lvi As New ListViewItem(Dat)
                        lvi.SubItems.Add(hi.Replace("&deg;", Chr(176)))
                        lvi.SubItems.Add(low.Replace("&deg;", Chr(176)))
                        lvi.SubItems.Add(Day)
                        lvi.SubItems.Add(percipd)
                        lvi.SubItems.Add(Night)
                        lvi.SubItems.Add(percipn)

                        ' Alternation follows the current item count, so the first preview row
                        ' (count 0) is tinted, the reverse of RefreshData.
                        If (lvwPreview.Items.Count Mod 2 = 0) Then
                            lvi.BackColor = Color.FromArgb(237, 243, 254)
                        Else
                            lvi.BackColor = Color.White
                        End If

                        lvwPreview.Items.Add(lvi)
                    End If
                End If
            Next

            Return sb.ToString()

        Catch ex As Exception
            LogFile.WriteLog("WeatherChannel.GetForecast", ex.Message, True, True)
            ' An empty result means the caller's note gets only a blank line for that day.
            Return ""
        End Try


    End Function

    ''' <summary>
    ''' ItemCheck fires before the check state changes, so e.NewValue is the state to store. The row
    ''' is found from the id subitem of the item at e.Index and saved at once.
    ''' </summary>
    Private Sub lvwItems_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles lvwItems.ItemCheck
        'used to save changes to the sync column

        'get selected id
        Dim id As Integer = Integer.Parse(lvwItems.Items(e.Index).SubItems(1).Text)
        'retrieve data row
        Dim drs As DataRow() = ds.Tables(0).Select("id = " & id.ToString())
        If (drs.Length > 0) Then
            'set value
            drs(0)("sync") = e.NewValue
            Save()
        End If


    End Sub

    Private Sub lvwItems_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwItems.Resize
        'resize last column

        Utilities.ResizeLastListViewColumn(lvwItems)
    End Sub

    ''' <summary>
    ''' Works only when ShowPreview is on and an item is selected. The location values are read back
    ''' from subitems 2 to 5 instead of the DataSet, and the preview list is cleared before
    ''' GetWeather refills it.
    ''' </summary>
    Private Sub lvwItems_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwItems.SelectedIndexChanged
        'used to display a preview

        If (lvwItems.SelectedItems.Count > 0) Then
            Try
                If (ShowPreview) Then
                    'begin progress messages
                    OnMessageStart(textRes.GetString("MSG_PREVIEW"), textRes.GetString("MSG_PREVIEW"), False)
                    Cursor.Current = Cursors.WaitCursor

                    Dim Description As String = lvwItems.SelectedItems(0).SubItems(5).Text
                    Dim LocationCode As String = lvwItems.SelectedItems(0).SubItems(4).Text
                    ' The days subitem was written from the Int32 column by RefreshData, so it
                    ' parses back as a number.
                    Dim Days As Integer = Convert.ToInt32(lvwItems.SelectedItems(0).SubItems(2).Text)
                    Dim Scale As String = lvwItems.SelectedItems(0).SubItems(3).Text

                    lvwPreview.Items.Clear()
                    'get weather for selected item
                    GetWeather(Description, LocationCode, Days, Scale, True)
                End If
            Catch ex As Exception
            Finally
                ' Runs on every path, so the wait cursor never stays on after a failed preview.
                Cursor.Current = Cursors.Default
                'end progress messages
                OnMessageStop()
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Shows or hides the preview list and splitter together and changes how the location list
    ''' docks to match.
    ''' </summary>
    Protected Overrides Sub ShowPreviewChanged()
        'called when the ShowPreview property is changed

        'display preview list
        lvwPreview.Visible = ShowPreview
        'display splitter
        Splitter1.Visible = ShowPreview
        'set docking for list view
        If (ShowPreview) Then
            ' Top docking leaves the space below the list for the splitter and preview list; when
            ' the preview is hidden, Fill lets the list take the whole area.
            lvwItems.Dock = DockStyle.Top
        Else
            lvwItems.Dock = DockStyle.Fill
        End If
    End Sub

#End Region

End Class
