' Keeps a list of movie theaters picked by ZIP code in an XML file with its schema, and writes
' their downloaded showtimes as text notes on the drive at iPodDrive. The constructor builds two
' data sets. ds holds the saved theater list in one table named after the product version, and
' showtimeDS holds the schema for parsed showtimes. The add, remove and check-box handlers change
' ds, call Save at once, and then call RefreshData to redraw lvwItems from it. GetMovieInfo
' fetches and parses one theater's pages day by day; Synchronize runs it for every checked
' theater, and DisplayPreview runs it for one selected theater and date.
Imports Galsato.Mark.Springfield.Libraries.PluginLibrary
Imports System.IO
Imports System.Web

Public Class MoviesYahoo

    Dim textRes As New Resources.ResourceManager("Galsato.Mark.Springfield.Plugins.MoviesYahooPlugin.AppText", _
                                                 Reflection.Assembly.GetExecutingAssembly())
    ''' <summary>
    ''' Full path of the XML file that holds the theater list, built from DataPath in
    ''' AfterInitialize and reused by every Save.
    ''' </summary>
    Dim dbFile As String
    ''' <summary>
    ''' ds holds the saved theater table at index 0, which every other method reaches as Tables(0).
    ''' showtimeDS holds the "showtimes" table that GetMovieInfo clones and Synchronize fills.
    ''' </summary>
    Dim ds, showtimeDS As DataSet

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        AfterInitialize()
    End Sub

    ''' <summary>
    ''' Must run before the Load handler, because RefreshData and every handler read Tables(0) of
    ''' ds.
    ''' </summary>
    Private Sub AfterInitialize()
        ds = New DataSet
        dbFile = Me.DataPath & "\Showtimes Yahoo.xml"

        ' An existing file is read with its stored schema, so column types come from the file
        ' rather than from the column list below.
        If System.IO.File.Exists(dbFile) = True Then
            ds.ReadXml(dbFile, XmlReadMode.ReadSchema)
            UpgradeData()
        Else
            ' The table name records the product version with dots turned into underscores;
            ' UpgradeData compares this name on later runs.
            Dim dt As New DataTable("v" & Me.ProductVersion.Replace(".", "_"))

            dt.Columns.Add(New DataColumn("id", Type.GetType("System.Int32")))
            dt.Columns.Add(New DataColumn("sync", Type.GetType("System.Boolean")))
            dt.Columns.Add(New DataColumn("code", Type.GetType("System.String")))
            dt.Columns.Add(New DataColumn("name", Type.GetType("System.String")))
            dt.Columns.Add(New DataColumn("location", Type.GetType("System.String")))
            dt.Columns.Add(New DataColumn("zipcode", Type.GetType("System.String")))
            dt.Columns.Add(New DataColumn("zipcodedescription", Type.GetType("System.String")))

            ds.Tables.Add(dt)
        End If

        ' Only the schema matters here. GetMovieInfo clones this table to get an empty result with
        ' the same columns, and theaterid holds the theater code as a string.
        showtimeDS = New DataSet
        Dim showtimeDT As DataTable
        showtimeDT = New DataTable()
        showtimeDT = showtimeDS.Tables.Add("showtimes")
        showtimeDT.Columns.Add("theaterid", Type.GetType("System.String"))
        showtimeDT.Columns.Add("date", Type.GetType("System.DateTime"))
        showtimeDT.Columns.Add("moviename", Type.GetType("System.String"))
        showtimeDT.Columns.Add("rating", Type.GetType("System.String"))
        showtimeDT.Columns.Add("runtime", Type.GetType("System.String"))
        showtimeDT.Columns.Add("showtimes", Type.GetType("System.String"))

    End Sub

    ''' <summary>
    ''' Fills the theater list first, then the date list that DisplayPreview reads.
    ''' </summary>
    Private Sub MoviesYahoo_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        RefreshData()
        FillDates()
    End Sub

    ''' <summary>
    ''' Runs only after a saved file is loaded. When the stored table name differs from the current
    ''' version name, the table is renamed and saved, so the check passes on the next start.
    ''' </summary>
    Private Sub UpgradeData()
        Dim versionName As String

        versionName = "v" & Me.ProductVersion.Replace(".", "_")

        If ds.Tables(0).TableName <> versionName Then

            If versionName = "v3_2_0_0" Then
                ds.Clear()
            End If

            ds.Tables(0).TableName = versionName
            Save()
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds lvwItems from the rows of ds. Column 0 is left blank, and the later columns hold
    ''' id, code, name, ZIP description and ZIP. Other handlers read id from SubItems(1) and the
    ''' code from SubItems(2), so this order must not change.
    ''' </summary>
    Private Sub RefreshData()
        Dim dr As DataRow, lvw As ListViewItem
        Dim dark As Boolean = False

        lvwItems.Items.Clear()

        For Each dr In ds.Tables(0).Rows
            lvw = New ListViewItem("")
            lvw.SubItems.Add(dr("id").ToString())
            lvw.SubItems.Add(dr("code").ToString())
            lvw.SubItems.Add(dr("name").ToString())
            lvw.SubItems.Add(dr("zipcodedescription").ToString())
            lvw.SubItems.Add(dr("zipcode").ToString())
            lvw.Checked = Convert.ToBoolean(dr("sync"))

            ' Alternate rows get a light blue background; the flag flips after every row.
            If dark = True Then
                lvw.BackColor = Color.FromArgb(237, 243, 254)
            Else
                lvw.BackColor = Color.White
            End If
            dark = Not dark

            lvw.UseItemStyleForSubItems = True
            lvwItems.Items.Add(lvw)
        Next
    End Sub

    ''' <summary>
    ''' Deletes this plugin's note folder before the base class does its own removal.
    ''' </summary>
    Public Overrides Sub RemoveDataFromiPod()
        RemoveAllData()
        MyBase.RemoveDataFromiPod()
    End Sub

    ''' <summary>
    ''' Writes the schema along with the rows, so the ReadSchema load in AfterInitialize gets the
    ''' same columns and types back.
    ''' </summary>
    Private Sub Save()
        ds.WriteXml(dbFile, XmlWriteMode.WriteSchema)
    End Sub

    ''' <summary>
    ''' Asks for a ZIP code, downloads the theaters for it, and lets the user pick from them. Each
    ''' picked theater becomes a new row that is marked for sync.
    ''' </summary>
    Public Overrides Sub AddButtonClicked()
        Dim search As New SearchParameters

        If search.ShowDialog() = DialogResult.OK Then
            Dim zipDescription As String = search.Description, zip As String = search.ZipCode
            Dim theaterList As TheaterList

            OnMessageStart(textRes.GetString("MSG_DOWNLOADING"), textRes.GetString("MSG_GETTING_THEATER_INFO"), False)
            ' Lets the form repaint the progress message before the TheaterList constructor blocks
            ' on the download.
            Application.DoEvents()
            theaterList = New TheaterList(zip)
            OnMessageStop()

            If theaterList.ShowDialog() = DialogResult.OK Then
                Dim dt As DataTable, dr, ndr As DataRow
                Dim drs() As DataRow, id As Integer = 0

                dt = theaterList.GetTheaterTable

                ' Sorting by id descending puts the largest id first; Item(0) is the id column.
                ' For example, with ids 1 to 4 stored and two theaters picked, the new rows get 5
                ' and 6. With an empty table, numbering starts at 1.
                drs = ds.Tables(0).Select("", "id DESC")
                If drs.Length > 0 Then
                    id = Convert.ToInt32(drs(0).Item(0))
                End If

                For Each dr In dt.Rows
                    id += 1
                    ndr = ds.Tables(0).NewRow
                    ndr("id") = id
                    ndr("code") = dr("code").ToString
                    ndr("name") = dr("name").ToString
                    ' Location is always stored empty here, so the Location line of every note is
                    ' blank for theaters added this way.
                    ndr("location") = ""
                    ndr("zipcode") = zip
                    ndr("zipcodedescription") = zipDescription
                    ndr("sync") = True
                    ds.Tables(0).Rows.Add(ndr)

                    ' The file is saved and the list redrawn after each added row, not once at the
                    ' end.
                    Save()
                    RefreshData()
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Acts only on the first selected item. The id is read from column 1 and the matching row is
    ''' looked up, so the user can confirm the removal by theater name.
    ''' </summary>
    Public Overrides Sub RemoveButtonClicked()
        If lvwItems.SelectedItems.Count > 0 Then
            Dim id As Integer, drs() As DataRow

            id = Integer.Parse(lvwItems.SelectedItems.Item(0).SubItems(1).Text)
            drs = ds.Tables(0).Select("id = " & id.ToString)
            If drs.Length > 0 Then
                If MessageBox.Show(String.Format(textRes.GetString("MSG_CONFIRM_REMOVE"), drs(0)("name").ToString()), _
                                       Application.ProductName, MessageBoxButtons.YesNo, _
                                       MessageBoxIcon.Question) = DialogResult.Yes Then
                    ' Delete marks the row, and the WriteXml in Save leaves deleted rows out of
                    ' the file.
                    drs(0).Delete()
                    Save()

                    RefreshData()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Copies the new check state into the sync column of the row whose id is in column 1, then
    ''' saves. Synchronize only fetches rows whose sync is True.
    ''' </summary>
    Private Sub lvwItems_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles lvwItems.ItemCheck
        Dim id As Integer
        Dim drs() As DataRow

        id = Integer.Parse(lvwItems.Items(e.Index).SubItems(1).Text)

        drs = ds.Tables(0).Select("id = " & id.ToString())
        If drs.Length > 0 Then
            drs(0).Item("sync") = e.NewValue
            Save()
        End If
    End Sub

    Private Sub lvwItems_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwItems.Resize
        Utilities.ResizeLastListViewColumn(Me.lvwItems)
    End Sub

    Private Sub lvwPreview_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwPreview.Resize
        Utilities.ResizeLastListViewColumn(Me.lvwPreview)
    End Sub

    ''' <summary>
    ''' Synchronize writes its notes into the same "Showtimes - Yahoo" folder.
    ''' </summary>
    Private Sub RemoveAllData()
        Note.DeleteNoteDirectory(Me.iPodDrive, "Showtimes - Yahoo")
    End Sub

    Public Overrides Function GetSettingsControl() As PluginSettingsControl
        Dim pnl As New Settings
        Return pnl
    End Function

    ''' <summary>
    ''' Returns a table with one row per movie per day for Days days starting at StartDate, with
    ''' columns cloned from showtimeDS. A day that fails to download, or whose page is missing, adds
    ''' no rows. A movie block that fails to parse is logged and skipped. When the result is empty,
    ''' the caller gets an empty table rather than an error.
    ''' </summary>
    Private Function GetMovieInfo(ByVal TheaterCode As String, ByVal StartDate As Date, _
                                  ByVal Days As Integer) As DataTable
        Dim internet As New Internet
        Dim returnTable As DataTable
        Dim html As String
        Dim strStartDate As Date
        Dim baseAddress As String
        returnTable = showtimeDS.Tables(0).Clone

        Try
            For intCount As Integer = 0 To Days - 1
                strStartDate = StartDate.AddDays(intCount)
                ' The date goes into the query as month/day/year without leading zeros, whatever
                ' the current culture.
                baseAddress = "http://www.fandango.com/theaterpage-prn.aspx?tid=" & TheaterCode & "&date=" & strStartDate.ToString("M/d/yyyy")
                html = internet.WebDownloadToString(baseAddress)

                ' A reply that starts with "ERROR:" is only logged. A page that contains "Error
                ' 404" shows a message naming the theater code. A page that says "could not be
                ' found" is silently skipped.
                If html.StartsWith("ERROR:") = False Then
                    If html.IndexOf("Error 404") = -1 Then
                        If html.IndexOf("could not be found") = -1 Then
                            Dim int1, int2, int3, int4 As Integer
                            Dim strMovie, strMovieData, strMovieTime, strRating, strRunTime, strShowtimeList As String, intMoviePosition As Integer
                            Dim bolDone As Boolean = False
                            Dim dataRow As DataRow
                            intMoviePosition = 0
                            strRating = ""

                            ' Cuts the page down to the span between the movie list and the
                            ' footer, so the search for "<table>" below only finds movie blocks. A
                            ' marker found at index 0 or not found at all leaves the page uncut.
                            int1 = html.IndexOf("class=""movie_list""")
                            If int1 > 0 Then html = html.Substring(int1)
                            int1 = html.IndexOf("id=""footerContainer""")
                            If int1 > 0 Then html = html.Substring(0, int1)

                            bolDone = False

                            Do
                                Try
                                    'Find the beginning of movie information
                                    intMoviePosition = html.IndexOf("<table>", intMoviePosition + 1)

                                    If intMoviePosition > -1 Then
                                        strMovie = ""
                                        strRating = ""
                                        strRunTime = ""
                                        strShowtimeList = ""

                                        'You need to find the end of this string.  This is the portion that contains the movie info.
                                        int2 = html.IndexOf("</table>", intMoviePosition)
                                        strMovieData = html.Substring(intMoviePosition, int2 - intMoviePosition)

                                        'Go to the end of this string.
                                        intMoviePosition = int2
                                        'Find the movie title.  We know that it is between an <h3> and <span class="
                                        int1 = strMovieData.IndexOf("<h3>")
                                        int1 = strMovieData.IndexOf("<span>", int1)
                                        int1 = strMovieData.IndexOf(">", int1)
                                        int2 = strMovieData.IndexOf("</span>", int1)
                                        strMovie = strMovieData.Substring(int1 + 1, int2 - int1 - 1).Replace(vbCr, "").Replace(vbLf, "").Trim

                                        int1 = strMovieData.IndexOf("</h3>", int2)
                                        int2 = strMovieData.IndexOf("</td>", int1)
                                        ' The text starts after the five characters of "</h3>" and
                                        ' stops one character before "</td>". For example, with
                                        ' "</h3>" at 10 and "</td>" at 30, the substring covers
                                        ' positions 15 to 28.
                                        strMovieTime = strMovieData.Substring(int1 + 5, int2 - int1 - 6).Replace(vbCr, "").Replace(vbLf, "").Trim
                                        ' The text is expected as "(rating) &#8226; runtime".
                                        ' With no "(", the whole text becomes the runtime and
                                        ' the rating stays empty.
                                        int3 = strMovieTime.IndexOf("(")
                                        If int3 > -1 Then
                                            int4 = strMovieTime.IndexOf(")", int3)
                                            ' For example, "(PG-13) &#8226; 1 hr 45 min" gives the
                                            ' rating "PG-13" and the runtime "1 hr 45 min".
                                            strRating = strMovieTime.Substring(int3 + 1, int4 - int3 - 1).Trim
                                            int3 = strMovieTime.IndexOf("&#8226;")
                                            If int3 > -1 Then
                                                ' "&#8226;" is seven characters long, so the runtime
                                                ' starts right after the entity.
                                                strRunTime = strMovieTime.Substring(int3 + 7).Trim
                                            End If
                                        Else
                                            strRunTime = strMovieTime.Trim
                                        End If

                                        ' Each "<li" after the rating text gives one showtime.
                                        ' When the item holds a link, only the link text before
                                        ' any "<span" is kept. Times are joined with ", ", and a
                                        ' movie with no items gets an empty showtime string.
                                        Do
                                            int1 = strMovieData.IndexOf("<li", int1 + 1)
                                            If int1 <> -1 Then
                                                'Find <li>
                                                int2 = strMovieData.IndexOf(">", int1)
                                                int3 = strMovieData.IndexOf("</li>", int2)
                                                strMovieTime = strMovieData.Substring(int2 + 1, int3 - int2 - 1)
                                                int2 = strMovieTime.IndexOf("<a")
                                                If int2 <> -1 Then
                                                    int3 = strMovieTime.IndexOf(">", int2)
                                                    strMovieTime = strMovieTime.Substring(int3 + 1)
                                                    int2 = strMovieTime.IndexOf("<span")
                                                    If int2 <> -1 Then
                                                        strMovieTime = strMovieTime.Substring(0, int2)
                                                    End If
                                                End If

                                                If strShowtimeList.Length > 0 Then
                                                    strShowtimeList += ", "
                                                End If

                                                strShowtimeList += strMovieTime.Trim
                                            End If
                                        Loop While int1 <> -1

                                        dataRow = returnTable.NewRow
                                        dataRow("theaterid") = TheaterCode
                                        dataRow("date") = strStartDate
                                        ' Only the title is HTML-decoded; rating, runtime and
                                        ' showtimes are stored as they were cut from the page.
                                        dataRow("moviename") = HttpUtility.HtmlDecode(strMovie)
                                        dataRow("rating") = strRating
                                        dataRow("runtime") = strRunTime
                                        dataRow("showtimes") = strShowtimeList
                                        returnTable.Rows.Add(dataRow)
                                    End If
                                Catch ex As Exception
                                    Dim wex As Exception
                                    wex = ex.InnerException
                                    LogFile.WriteLog("MoviesYahooPlugin.MoviesYahoo.GetMovieInfo", ex.Message, True, True)
                                End Try
                            Loop While intMoviePosition > -1
                        End If
                    Else
                        MessageBox.Show(String.Format(textRes.GetString("MSG_NO_MOVIE_INFO_CODE"), TheaterCode), _
                                      Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                Else
                    LogFile.WriteLog("MoviesYahooPlugin.MoviesYahoo.GetMovieInfo", html, True, True)
                End If
            Next
        Catch ex As Exception
            Dim wex As Exception
            wex = ex.InnerException
            LogFile.WriteLog("MoviesYahooPlugin.MoviesYahoo.GetMovieInfo", ex.Message, True, True)
        End Try
        Return returnTable
    End Function

    ''' <summary>
    ''' Fetches Days days of showtimes for every checked theater and merges them into a fresh
    ''' showtimeDS. Only when the user has not cancelled does it replace the note folder with new
    ''' notes.
    ''' </summary>
    Public Overrides Sub Synchronize()
        Dim settings As New SettingsDB
        Dim days As Integer = Convert.ToInt32(settings.GetSetting("Movies - Yahoo", "Days", "7"))
        Dim progress As Integer = 0, progressTotal As Integer = 0

        Try
            ' Clone keeps only the schema, so showtimes from an earlier run are dropped before
            ' merging.
            showtimeDS = showtimeDS.Clone()

            ' The first pass counts checked theaters so the progress bar's maximum matches the
            ' number of fetches in the second pass.
            For Each dr As DataRow In ds.Tables(0).Rows
                If Convert.ToBoolean(dr("sync")) = True Then
                    progressTotal += 1
                End If
            Next

            OnProgressStart(textRes.GetString("MSG_SYNCHRONIZING"), textRes.GetString("MSG_SYNC_SHOWTIMES"),
                 0, progressTotal, progress, True)

            For Each dr As DataRow In ds.Tables(0).Rows
                ' After a cancel, the remaining theaters are skipped and the note folder below is
                ' left untouched.
                If ProgressCancelled = False AndAlso Convert.ToBoolean(dr("sync")) = True Then
                    progress += 1
                    OnProgressUpdate(textRes.GetString("MSG_SYNC_SHOWTIMES") & vbCrLf & vbCrLf & _
                                dr("name").ToString, progress)

                    Dim table As DataTable = GetMovieInfo(Convert.ToString(dr("code")), Date.Today, days)
                    showtimeDS.Merge(table)
                End If
            Next

            If ProgressCancelled = False Then
                Note.DeleteNoteDirectory(Me.iPodDrive, "Showtimes - Yahoo")
                ' The setting picks the note layout. "B" writes both a by-theater note and a
                ' by-movie note under separate subfolders, "T" writes only the theater layout and
                ' "M" only the movie layout, each directly under the date folder. Any other value
                ' writes no notes.
                Dim theOrg As String = settings.GetSetting("Movies - Yahoo", "Orgnization", "B").ToUpper

                For Each dr As DataRow In showtimeDS.Tables(0).Rows
                    Dim theaterDR As DataRow()
                    ' Single quotes in the code are doubled so the filter expression stays valid;
                    ' each showtime row is matched back to its theater by code.
                    theaterDR = ds.Tables(0).Select("code = '" & dr("theaterid").ToString.Replace("'", "''") & "'")
                    If theaterDR.GetLength(0) > 0 Then
                        Dim theater, theaterLocation, zipCode, zipDesc As String

                        theater = theaterDR(0)("name").ToString
                        theaterLocation = theaterDR(0)("location").ToString
                        zipCode = theaterDR(0)("zipcode").ToString
                        zipDesc = theaterDR(0)("zipcodedescription").ToString

                        ' Pass 0 builds the theater layout (date folder, then theater, with the
                        ' movie as title); pass 1 builds the movie layout (date folder, then
                        ' movie, with the theater as title).
                        For i As Integer = 0 To 1
                            If theOrg = "B" OrElse _
                            (theOrg = "T" AndAlso i = 0) OrElse (theOrg = "M" AndAlso i = 1) Then
                                Dim directory As String
                                Dim title As String

                                If i = 0 Then
                                    Dim orgString As String

                                    If theOrg = "B" Then
                                        orgString = "\By Theatre\"
                                    Else
                                        orgString = "\"
                                    End If

                                    ' The short date follows the current culture; slashes and
                                    ' backslashes become dashes so the date forms a single folder
                                    ' name.
                                    directory = CDate(dr("date")).ToShortDateString.Replace("\", "-").Replace("/", "-") & orgString & theater
                                    title = dr("moviename").ToString
                                Else
                                    Dim orgString As String

                                    If theOrg = "B" Then
                                        orgString = "\By Movie\"
                                    Else
                                        orgString = "\"
                                    End If

                                    directory = CDate(dr("date")).ToShortDateString.Replace("\", "-").Replace("/", "-") & orgString & dr("moviename").ToString
                                    title = theater
                                End If
                                ' Runs only after the whole path is built, so it sees the date,
                                ' subfolder and name together.
                                directory = Utilities.MakeValidFileSystemName(directory, True)

                                ' ok to write note
                                Dim text As New System.Text.StringBuilder

                                text.Append("Date:     " & CDate(dr("date")).ToShortDateString & vbCrLf & vbCrLf)
                                text.Append("Theater:  " & theater & vbCrLf & vbCrLf)
                                text.Append("Location: " & theaterLocation & vbCrLf & vbCrLf)
                                text.Append("Movie:    " & dr("moviename").ToString & vbCrLf & vbCrLf)
                                text.Append("Rating:   " & dr("rating").ToString & vbCrLf & vbCrLf)
                                text.Append("Run Time: " & dr("runtime").ToString & vbCrLf & vbCrLf)
                                text.Append("Showtime: " & dr("showtimes").ToString & vbCrLf & vbCrLf)

                                Note.TransferNoteToiPod(Me.iPodDrive, title, text.ToString, "Showtimes - Yahoo\" & directory)
                            End If
                        Next
                    End If
                Next
            End If
        Catch ex As Exception
            LogFile.WriteLog("MoviesYahooPlugin.MoviesYahoo.Synchronize", ex.Message, True, True)
        Finally
            ' Runs on success, cancel or error, so the progress display always closes.
            OnProgressStop()
        End Try
    End Sub

    ''' <summary>
    ''' Shows one day of showtimes for the theater selected in lvwItems and the date selected in
    ''' lstDates. It does nothing unless preview is on and both are selected, and it downloads the
    ''' page on every selection change.
    ''' </summary>
    Private Sub DisplayPreview()
        Try
            If Me.ShowPreview Then
                lvwPreview.Items.Clear()

                If Not lstDates.SelectedItem Is Nothing AndAlso lvwItems.SelectedItems.Count > 0 Then

                    OnMessageStart(textRes.GetString("MSG_PREVIEW"), textRes.GetString("MSG_PREVIEW"), False)
                    Cursor.Current = Cursors.WaitCursor

                    Dim oDate As Date = Convert.ToDateTime(lstDates.SelectedItem)
                    ' Column 2 holds the theater code, which GetMovieInfo puts into the request.
                    Dim theater As String = lvwItems.SelectedItems.Item(0).SubItems(2).Text
                    Dim dt As DataTable = GetMovieInfo(theater, oDate, 1)

                    For Each dr As DataRow In dt.Rows
                        Dim lvw As ListViewItem

                        lvw = New ListViewItem(dr("moviename").ToString)
                        lvw.SubItems.Add(dr("rating").ToString)
                        lvw.SubItems.Add(dr("showtimes").ToString)
                        lvwPreview.Items.Add(lvw)
                    Next
                End If
            End If
        Catch ex As Exception
            LogFile.WriteLog("MoviesYahooPlugin.MoviesYahoo.DisplayPreview", ex.Message, True, True)
        Finally
            Cursor.Current = Cursors.Default
            OnMessageStop()
        End Try
    End Sub

    ''' <summary>
    ''' Lists Days dates starting with today, using the same "Days" setting and default of 7 as
    ''' Synchronize, so the preview offers the same range that gets synced.
    ''' </summary>
    Private Sub FillDates()
        Dim i, days As Integer
        Dim settings As New SettingsDB
        days = Convert.ToInt32(settings.GetSetting("Movies - Yahoo", "Days", "7"))

        lstDates.Items.Clear()
        For i = 1 To days
            lstDates.Items.Add(Date.Today.AddDays(i - 1).ToShortDateString)
        Next
    End Sub

    ''' <summary>
    ''' Rebuilds the date list so a changed Days setting shows up at once.
    ''' </summary>
    Public Overrides Sub SettingsChanged()
        FillDates()
    End Sub

    Private Sub lstDates_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstDates.SelectedIndexChanged
        DisplayPreview()
    End Sub

    Private Sub lvwItems_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwItems.SelectedIndexChanged
        DisplayPreview()
    End Sub

    ''' <summary>
    ''' Hides or shows the preview list, date panel and splitter together. lvwItems fills the whole
    ''' area when preview is off and docks to the top when it is on.
    ''' </summary>
    Protected Overrides Sub ShowPreviewChanged()
        lvwPreview.Visible = Me.ShowPreview
        pnlDates.Visible = Me.ShowPreview
        splSpitter.Visible = Me.ShowPreview

        If Me.ShowPreview Then
            lvwItems.Dock = System.Windows.Forms.DockStyle.Top
        Else
            lvwItems.Dock = System.Windows.Forms.DockStyle.Fill
        End If
    End Sub
End Class
