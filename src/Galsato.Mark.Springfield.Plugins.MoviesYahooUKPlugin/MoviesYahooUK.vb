Imports Galsato.Mark.Springfield.Libraries.PluginLibrary
Imports System.Reflection
Imports System.Resources

''' <summary>
''' Plugin page for the chosen cinemas. The cinema list lives in ds and is stored as XML under
''' DataPath. showtimeDS holds downloaded showtimes only in memory and is rebuilt on every sync.
''' </summary>
Public Class MoviesYahooUK
    Inherits InternetPlugin

    Private textRes As New ResourceManager("Galsato.Mark.Springfield.Plugins.MoviesYahooUKPlugin.AppText", Assembly.GetExecutingAssembly())
    Private dbFile As String
    Private ds As DataSet
    Private showtimeDS As DataSet

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        AfterInitialize()

    End Sub

    Private Sub AfterInitialize()
        ' Create a new dataset to hold our data
        ds = New DataSet
        ' Determine the file name that we're going to serialize to and from
        dbFile = Me.DataPath & "\Showtimes Yahoo UK.xml"
        ' If the database exists...
        If System.IO.File.Exists(dbFile) = True Then
            ' Read the existing data into the dataset
            ds.ReadXml(dbFile, XmlReadMode.ReadSchema)
            ' The stored table is renamed to the current version name and saved, so that later
            ' lookups by that name still match. Its rows and columns are kept as read.
            UpgradeData()
        Else
            ' Otherwise define our table schema
            ' NOTE: This table name should match the current version name
            Dim dt As New DataTable("v" & Me.ProductVersion.Replace(".", "_"))
            ' Add columns
            dt.Columns.Add(New DataColumn("id", Type.GetType("System.Int32")))
            dt.Columns.Add(New DataColumn("sync", Type.GetType("System.Boolean")))
            dt.Columns.Add(New DataColumn("zip", Type.GetType("System.String")))
            dt.Columns.Add(New DataColumn("code", Type.GetType("System.String")))
            dt.Columns.Add(New DataColumn("name", Type.GetType("System.String")))
            ' Add this table to the dataset
            ds.Tables.Add(dt)
        End If

        ' Next define the table schema for our out of band showtime data, which is used for previewing and synchronization
        showtimeDS = New DataSet
        Dim stDT As New DataTable
        ' GetMovieInfo clones this table to get the same schema. Synchronize merges those clones
        ' back into this table.
        stDT = showtimeDS.Tables.Add("showtimes")
        stDT.Columns.Add("theaterid", Type.GetType("System.Int32"))
        stDT.Columns.Add("date", Type.GetType("System.DateTime"))
        stDT.Columns.Add("moviename", Type.GetType("System.String"))
        stDT.Columns.Add("rating", Type.GetType("System.String"))
        stDT.Columns.Add("showtimes", Type.GetType("System.String"))
    End Sub

    ''' <summary>
    ''' Only the first table is checked. Renaming keeps its rows, so data saved by an earlier
    ''' version carries over unchanged.
    ''' </summary>
    Private Sub UpgradeData()
        ' NOTE: This table name should match the current version name
        Dim tableName As String = "v" & Me.ProductVersion.Replace(".", "_")

        If ds.Tables(0).TableName <> tableName Then
            ' If not, rename the existing table to the new version
            ds.Tables(0).TableName = tableName
            ' Save the dataset
            Save()
        End If
    End Sub

    Private Sub MoviesYahooUK_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Show the existing data
        RefreshData()
        FillDates()
    End Sub

    ''' <summary>
    ''' Subitem order must stay check, id, code, zip, name. Remove and ItemCheck read the id from
    ''' subitem 1, and DisplayPreview reads the code and zip from subitems 2 and 3.
    ''' </summary>
    Private Sub RefreshData()
        Dim blnAlternate As Boolean = False
        Dim lvi As ListViewItem
        Dim dr As DataRow

        lvwItems.Items.Clear()

        ' Add items for each record in the dataset
        For Each dr In ds.Tables(0).Rows
            lvi = New ListViewItem("")
            lvi.SubItems.Add(dr("id").ToString())
            lvi.SubItems.Add(dr("code").ToString())
            lvi.SubItems.Add(dr("zip").ToString())
            lvi.SubItems.Add(dr("name").ToString())
            lvi.Checked = Convert.ToBoolean(dr("sync"))

            ' Set the background color
            If blnAlternate Then
                lvi.BackColor = Color.FromArgb(&HED, &HF3, &HFE)
            Else
                lvi.BackColor = Color.White
            End If
            blnAlternate = Not blnAlternate

            ' This \needs\ to be set for alternating colors to work
            lvi.UseItemStyleForSubItems = True

            ' Finally add the item back to the listview
            lvwItems.Items.Add(lvi)
        Next

    End Sub

    Public Overrides Sub RemoveDataFromiPod()
        RemoveAllData()

        MyBase.RemoveDataFromiPod()
    End Sub

    Private Sub Save()
        ' Save the dataset to the XML file ...
        ds.WriteXml(dbFile, XmlWriteMode.WriteSchema)


    End Sub

    Public Overrides Sub AddButtonClicked()
        Dim sp As New SearchParameters
        Dim city As String
        Dim tl As TheaterList
        Dim dr() As DataRow
        Dim id As Integer
        Dim dtTheater As DataTable
        Dim drTheater, drNew As DataRow

        If sp.ShowDialog() = DialogResult.OK Then
            city = sp.City
            ' Show the 'downloading info' dialog
            Me.OnMessageStart(textRes.GetString("MSG_DOWNLOADING"), textRes.GetString("MSG_GETTING_THEATER_INFO"), False)
            ' Lets the message dialog paint before TheaterList blocks while it downloads.
            Application.DoEvents()

            ' The dialog will display this list until complete
            tl = New TheaterList(city)
            ' Close the 'downloading info' dialog
            Me.OnMessageStop()

            ' Finally display the search results
            If tl.ShowDialog() = DialogResult.OK Then
                ' Get the array of theaters to add
                dtTheater = tl.GetTheaterTable()

                ' Use 0 as our starting point if this is the first theater
                id = 0
                ' Sorting by id descending puts the highest id first, and dr(0)(0) reads it, which
                ' relies on id being column 0. With ids 1, 2 and 5 the next is 6. An empty table
                ' starts at 1. A deleted id is reused only if it was the highest.
                dr = ds.Tables(0).Select("", "id DESC")
                If dr.Length > 0 Then
                    ' Get the next id to use from the last id in the list and increment by 1
                    id = Convert.ToInt32(dr(0)(0))
                End If

                ' Loop through and add the theaters selected from the search results to the dataset
                For Each drTheater In dtTheater.Rows
                    id += 1
                    drNew = ds.Tables(0).NewRow()
                    drNew("id") = id
                    drNew("zip") = drTheater("zip").ToString()
                    drNew("code") = drTheater("code").ToString()
                    drNew("name") = drTheater("name").ToString()
                    drNew("sync") = True
                    ' Each selected cinema gets a fresh id with sync on. It is saved and the list
                    ' redrawn before the next cinema is added.
                    ds.Tables(0).Rows.Add(drNew)

                    ' Quick save the file just in case
                    ' the program exits before the dataset is saved
                    Save()

                    ' Update our view so the user will see the most current information
                    RefreshData()
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' MultiSelect is off, so only the first selected item is ever removed.
    ''' </summary>
    Public Overrides Sub RemoveButtonClicked()
        If lvwItems.SelectedItems.Count > 0 Then
            Dim id As Integer
            Dim dr() As DataRow

            ' Retrieve the id value from the selected theater in the listview
            id = Int32.Parse(lvwItems.SelectedItems(0).SubItems(1).Text)

            ' Select the corresponding row in the dataset
            dr = ds.Tables(0).Select("id = " & id.ToString())

            ' If it exists...
            If dr.Length > 0 Then
                ' ... and Show a confirmation form ...
                If System.Windows.Forms.MessageBox.Show(String.Format(textRes.GetString("MSG_CONFIRM_REMOVE"), dr(0)("name").ToString()), Application.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                    ' ... delete the theater from the dataset ...
                    dr(0).Delete()

                    ' ... and finally save the dataset.
                    Save()

                    ' We want to update the list to reflect the new changes to the underlying dataset
                    RefreshData()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' In ItemCheck the item's Checked still holds the old state, so the new state comes from
    ''' e.NewValue.
    ''' </summary>
    Private Sub lvwItems_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles lvwItems.ItemCheck
        Dim iPodid As Integer
        Dim dr() As DataRow

        ' Get the id value for the row that was just checked/uncheck by the user
        iPodid = Int32.Parse(lvwItems.Items(e.Index).SubItems(1).Text)

        ' Select the corresponding row in the dataset
        dr = ds.Tables(0).Select("id = " & iPodid.ToString())
        ' If it exists...
        If dr.Length > 0 Then
            ' Get the new sync checked state from the listview item
            dr(0)("sync") = e.NewValue
            ' Save the dataset
            Save()
        End If

    End Sub

    Private Sub lvwItems_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwItems.Resize
        Utilities.ResizeLastListViewColumn(lvwItems)
    End Sub

    Private Sub lvwPreview_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwPreview.Resize
        Utilities.ResizeLastListViewColumn(lvwPreview)
    End Sub

    ''' <summary>
    ''' This folder name must match the one Synchronize deletes and writes into.
    ''' </summary>
    Private Sub RemoveAllData()
        ' Delete the 'Showtimes - UK + IRL' note directory and all of its contents
        Note.DeleteNoteDirectory(Me.iPodDrive, "Showtimes - UK + IRL")
    End Sub

    Public Overrides Function GetSettingsControl() As Libraries.PluginLibrary.PluginSettingsControl
        Dim ctl As PluginSettingsControl

        ctl = New Settings()

        Return ctl
    End Function

    ''' <summary>
    ''' Scrapes one cinema's page into a table with the showtimes schema, one row per film per date.
    ''' Any error is logged and the rows parsed so far are returned, so the result may be empty.
    ''' </summary>
    Private Function GetMovieInfo(ByVal TheaterCode As String, ByVal Zip As String) As DataTable
        Dim html As String
        Dim net As New Internet
        Dim dt As DataTable = showtimeDS.Tables(0).Clone
        Dim movieName As String
        Dim rating As String
        Dim iPos1, iPos2 As Integer
        Dim times As String
        Dim iPos3 As Integer
        Dim iPos4 As Integer
        Dim iRow As Integer
        Dim iRowEnd As Integer
        Dim sPos4 As String
        Dim sPos2 As String
        Dim sYear As String
        Dim d As Date
        Dim dtr As DataRow

        Try
            ' Download the HTML source to a string variable
            html = net.WebDownloadToString("http://uk.movies.yahoo.com/cinemas/index.html?cid=" & TheaterCode & "&sp=cr&zip=" & Zip)
            ' Text starting with "ERROR:" counts as a failed download. It is only logged, and an
            ' empty table is returned.
            If html.StartsWith("ERROR:") Then
                LogFile.WriteLog("MoviesYahooUKPlugin.MoviesYahooUK.GetMovieInfo", html, True, True)
            Else
                ' Make sure there are movies listed for the theater
                If html.IndexOf("There are no films showing") = -1 Then
                    iPos1 = 0

                    Do
                        Try
                            ' Find the start of the movie name
                            iPos1 = html.IndexOf("<h4>", iPos1 + 1)
                            ' Only proceed if we found a section for movie info in the HTML
                            If iPos1 > -1 Then

                                ' Find the end of the movie name
                                iPos2 = html.IndexOf("</a>", iPos1)

                                ' Find the movie name
                                iPos1 = html.IndexOf("'>", iPos1 + 1)
                                ' The name is the text between the "'>" after "<h4>" and the next
                                ' "</a>".
                                movieName = html.Substring(iPos1 + 2, iPos2 - iPos1 - 2).Trim()
                                ' Make sure the movie name contains the rating which is enclosed in parens
                                If movieName.EndsWith(")") Then
                                    ' The rating sits between the last "(" and the closing ")".
                                    ' For "Up (PG)": length 7, iPos3 = 3, Substring(4, 2) = "PG",
                                    ' and the name becomes "Up". A bare "()" gives an empty
                                    ' rating, which becomes "Not Rated".
                                    iPos3 = movieName.LastIndexOf("(")
                                    rating = movieName.Substring(iPos3 + 1, movieName.Length - iPos3 - 2)
                                    movieName = movieName.Substring(0, iPos3).Trim()
                                    If rating.Length = 0 Then rating = "Not Rated"
                                Else
                                    ' Otherwise set it to not rated
                                    rating = "Not Rated"
                                End If

                                ' Find the section that contains the showtimes
                                iRow = html.IndexOf("class='timetable'", iPos1)
                                ' Find where the show time section ends
                                iPos2 = html.IndexOf("</table>", iRow)
                                ' Each "<tr>" before "</table>" is one date row. From here on
                                ' iPos2 holds the table end, and the outer loop condition compares
                                ' against that position.
                                Do
                                    ' Find the next showtime section
                                    iRow = html.IndexOf("<tr>", iRow + 1)
                                    ' Only proceed if the position is within bounds
                                    If iRow > -1 AndAlso iRow < iPos2 Then
                                        ' Find the next <th and jump to the end of it
                                        iPos3 = html.IndexOf("<th", iRow + 1)
                                        ' Skips to the end of the "<th" tag and then of the tag
                                        ' after it. The date text runs from there to the next "<".
                                        iPos3 = html.IndexOf(">", iPos3 + 1)
                                        ' Find the start of the next value
                                        iPos3 = html.IndexOf(">", iPos3 + 1)

                                        ' Find the end of the showtime date value
                                        iPos4 = html.IndexOf("<", iPos3 + 1)

                                        ' Get the portion containing the showtime date from the HTML
                                        sPos2 = html.Substring(iPos3 + 1, iPos4 - iPos3 - 1)
                                        ' Separate showtime date into its day and month parts
                                        iPos4 = sPos2.IndexOf("/")
                                        ' The date is day/month, so "25/12" gives sPos2 = "25"
                                        ' (day) and sPos4 = "12" (month).
                                        sPos4 = sPos2.Substring(iPos4 + 1)
                                        sPos2 = sPos2.Substring(0, iPos4)

                                        ' Determine the correct year ( if we have a january in december's data, then we're most likely looking
                                        ' to next years data 
                                        If Convert.ToInt32(sPos4) = 1 AndAlso Today.Month = 12 Then
                                            sYear = (Today.Year + 1).ToString()
                                        Else
                                            sYear = Today.Year.ToString()
                                        End If
                                        ' The string is built year first, e.g. year & "-12-25",
                                        ' rather than in the page's day/month order. The parsed
                                        ' date is at midnight, which DisplayPreview relies on when
                                        ' it compares dates exactly.
                                        d = Date.Parse(sYear & "-" & sPos4 & "-" & sPos2)

                                        ' Bounds the "<td>" search to this row, so times from the
                                        ' next date row are not picked up.
                                        iRowEnd = html.IndexOf("</tr>", iPos3)
                                        times = ""
                                        Do
                                            ' Find the start of the next <td
                                            iPos3 = html.IndexOf("<td>", iPos3 + 1)
                                            ' Only proceed if the positions found are within bounds
                                            If iPos3 > -1 AndAlso iPos3 < iRowEnd Then
                                                iPos4 = html.IndexOf("</td>", iPos3 + 1)
                                                ' Put a comma delimeter inbetween
                                                If times.Length > 0 Then times += ", "
                                                ' The +4 skips "<td>". Times are joined as "12:30,
                                                ' 15:00". A row with no cells still adds a row with
                                                ' an empty string.
                                                times += html.Substring(iPos3 + 4, iPos4 - iPos3 - 4)
                                            Else
                                                Exit Do
                                            End If
                                        Loop While iPos3 <> -1 AndAlso iPos3 < iRowEnd

                                        ' Add the showtime to the table
                                        dtr = dt.NewRow()
                                        ' The cinema code is stored here. Synchronize matches it
                                        ' back against the "code" column to find the cinema's
                                        ' name.
                                        dtr("theaterid") = TheaterCode
                                        dtr("date") = d
                                        dtr("moviename") = movieName
                                        dtr("rating") = rating
                                        dtr("showtimes") = times
                                        dt.Rows.Add(dtr)

                                    Else
                                        Exit Do
                                    End If
                                Loop While iRow <> -1 AndAlso iRow < iPos2
                            End If
                        Catch ex As Exception
                            LogFile.WriteLog("MoviesYahooUKPlugin.MoviesYahooUK.GetMovieInfo", ex.Message, True, True)
                        End Try
                        ' After a film is read, iPos2 is its "</table>" position. The loop
                        ' therefore ends once no further "<h4>" is found.
                        If iPos1 > -1 AndAlso iPos1 < iPos2 Then

                        Else
                            Exit Do
                        End If
                    Loop While iPos1 > -1 AndAlso iPos1 < iPos2
                Else
                    ' This also runs during Synchronize, so a cinema with no films pops up this
                    ' box in the middle of a sync.
                    Windows.Forms.MessageBox.Show(String.Format(textRes.GetString("MSG_NO_MOVIE_INFO_CODE"), TheaterCode), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            End If
        Catch ex As Exception
            LogFile.WriteLog("MoviesYahooUKPlugin.MoviesYahooUK.GetMovieInfo", ex.Message, True, True)
        End Try

        Return dt
    End Function

    ''' <summary>
    ''' Downloads every cinema marked for sync, then replaces the note folder with one note per
    ''' film, cinema and date.
    ''' </summary>
    Public Overrides Sub Synchronize()
        Dim s As New SettingsDB()
        Dim intCurrent As Integer = 0
        Dim intSyncTheaters As Integer = 0

        Try
            Dim dr As DataRow
            Dim dtMovieInfo As DataTable

            ' Clear the old data from the table
            showtimeDS = showtimeDS.Clone()

            ' Count the number of synchronized files so we can
            ' display a timer during the synchronization
            For Each dr In ds.Tables(0).Rows
                If Convert.ToBoolean(dr("sync")) Then
                    intSyncTheaters += 1
                End If
            Next

            ' Begin the progress dialog
            Me.OnProgressStart(textRes.GetString("MSG_SYNCHRONIZING"), textRes.GetString("MSG_SYNC_SHOWTIMES"), 0, intSyncTheaters, intCurrent, True)

            ' Retrieve the movie info for each selected theater and store it in our dataset
            ' before writing it to the iPod
            For Each dr In ds.Tables(0).Rows
                ' After cancel the loop keeps going but downloads nothing more.
                If Me.ProgressCancelled = False AndAlso Convert.ToBoolean(dr("sync")) Then
                    intCurrent += 1
                    Me.OnProgressUpdate(textRes.GetString("MSG_SYNC_SHOWTIMES") & vbCrLf & vbCrLf & dr("name").ToString(), intCurrent)

                    dtMovieInfo = GetMovieInfo(Convert.ToString(dr("code")), Convert.ToString(dr("zip")))

                    ' Merge the new table with the existing one
                    showtimeDS.Merge(dtMovieInfo)


                End If
            Next
            ' Only copy the data into a note if the user didn't click cancel
            If Me.ProgressCancelled = False Then
                ' Remove the old data
                Note.DeleteNoteDirectory(Me.iPodDrive, "Showtimes - UK + IRL")

                ' "T" sorts by theatre, "M" by movie and "B" does both; the default is "B" and the
                ' value is upper-cased. With any other value the folder is still deleted but no
                ' notes are written.
                Dim Orgnization As String = s.GetSetting("Movies - Yahoo UK", "Orgnization", "B").ToUpper()
                For Each dtrMovieInfo As DataRow In showtimeDS.Tables(0).Rows
                    ' Rows whose code has no cinema in the list are skipped. If a code appears
                    ' twice, the first cinema's name is used.
                    Dim drTheater() As DataRow = ds.Tables(0).Select("code = '" & dtrMovieInfo("theaterid").ToString() & "'")

                    ' Determine the theater name
                    If drTheater.GetLength(0) > 0 Then
                        Dim Theater As String = drTheater(0)("name").ToString()
                        Dim Zip As String = drTheater(0)("zip").ToString()

                        ' Pass 0 writes the by-theatre note and pass 1 the by-movie note. In "B"
                        ' mode each pass writes into its own subfolder.
                        For intOrganizationPass As Integer = 0 To 1
                            ' Only add this note once if we're in by-theater - OR only add this note once if
                            ' we're in by-movie - OR add the note twice if we're in Both
                            If Orgnization = "B" OrElse (Orgnization = "T" AndAlso intOrganizationPass = 0) OrElse (Orgnization = "M" AndAlso intOrganizationPass = 1) Then
                                Dim fileName As String
                                Dim title As String
                                ' The first time we're going to organize data by theater or movie
                                If intOrganizationPass = 0 Then
                                    Dim strOrganizationType As String
                                    ' If we're in Both mode, we need to use sub folders, otherwise
                                    ' the root directory will be ok.
                                    If Orgnization = "B" Then
                                        strOrganizationType = "\By Theatre\"
                                    Else
                                        strOrganizationType = "\"
                                    End If

                                    ' 1st Pass: Organize by theater
                                    fileName = CType(dtrMovieInfo("date"), Date).ToShortDateString().Replace("\", "-").Replace("/", "-") & strOrganizationType & Theater
                                    title = dtrMovieInfo("moviename").ToString()
                                Else
                                    Dim strOrganizationType As String
                                    ' If we're in Both mode, we need to use sub folders, otherwise
                                    ' the root directory will be ok.
                                    If Orgnization = "B" Then
                                        strOrganizationType = "\By Movie\"
                                    Else
                                        strOrganizationType = "\"
                                    End If
                                    ' 2nd Pass: Organize by movie
                                    fileName = CType(dtrMovieInfo("date"), Date).ToShortDateString().Replace("\", "-").Replace("/", "-") & strOrganizationType & dtrMovieInfo("moviename").ToString()
                                    title = Theater
                                End If
                                fileName = Utilities.MakeValidFileSystemName(fileName, True)
                                Dim data As New Text.StringBuilder
                                data.Append("Date:     " & CType(dtrMovieInfo("date"), Date).ToShortDateString() & vbCrLf & vbCrLf)
                                data.Append("Theater:  " & Theater & vbCrLf & vbCrLf)
                                data.Append("Movie:    " & dtrMovieInfo("moviename").ToString() & vbCrLf & vbCrLf)
                                data.Append("Rating:   " & dtrMovieInfo("rating").ToString() & vbCrLf & vbCrLf)
                                data.Append("Showtime: " & dtrMovieInfo("showtimes").ToString() & vbCrLf & vbCrLf)
                                Note.TransferNoteToiPod(Me.iPodDrive, title, data.ToString(), "Showtimes - UK + IRL\" & fileName)
                            End If
                        Next
                    End If
                Next
            End If
        Catch ex As Exception
            ' Any exception stops the remaining notes. Finally still closes the progress dialog.
            LogFile.WriteLog("MoviesYahooUKPlugin.MoviesYahooUK.Synchronize", ex.Message, True, True)
        Finally
            ' End our progress dialog
            Me.OnProgressStop()
        End Try
    End Sub

    ''' <summary>
    ''' Downloads the selected cinema's page again on every change of date or cinema, then shows
    ''' only the rows for the chosen date.
    ''' </summary>
    Private Sub DisplayPreview()
        Try
            If Me.ShowPreview = True Then
                lvwPreview.Items.Clear()
                If Not lstDates.SelectedItem Is Nothing AndAlso lvwItems.SelectedItems.Count > 0 Then
                    Me.OnMessageStart(textRes.GetString("MSG_PREVIEW"), textRes.GetString("MSG_PREVIEW"), False)
                    Windows.Forms.Cursor.Current = Cursors.WaitCursor

                    ' Get the currently selected date
                    Dim dt As Date = Convert.ToDateTime(lstDates.SelectedItem)


                    ' Get the zipcode and theater code from the currently selected theater
                    Dim code As String = lvwItems.SelectedItems(0).SubItems(2).Text
                    Dim zip As String = lvwItems.SelectedItems(0).SubItems(3).Text
                    Dim dt2 As DataTable = GetMovieInfo(code, zip)
                    Dim dr As DataRow
                    Dim lvi As ListViewItem

                    ' Really there's no point in having two datasets, however in the future there could be other
                    ' sources for showtime data.

                    For Each dr In dt2.Rows
                        ' Only display movies matching the currently selected date in the date listbox
                        If Date.Compare(Convert.ToDateTime(dr("date")), dt) = 0 Then
                            lvi = New ListViewItem(dr("moviename").ToString())
                            lvi.SubItems.Add(dr("rating").ToString())
                            lvi.SubItems.Add(dr("showtimes").ToString())
                            lvwPreview.Items.Add(lvi)
                        End If
                    Next

                End If
            End If
        Catch ex As Exception
            LogFile.WriteLog("MoviesYahooUKPlugin.MoviesYahooUK.DisplayPreview", ex.Message, True, True)
        Finally
            Windows.Forms.Cursor.Current = Cursors.Default
            Me.OnMessageStop()
        End Try
    End Sub

    Private Sub FillDates()
        Dim s As New SettingsDB()
        Dim i As Integer

        ' Fill in the dates in the listbox
        lstDates.Items.Clear()
        ' Offers seven dates starting today. They are written as short-date strings, which
        ' DisplayPreview reads back with Convert.ToDateTime in the same culture.
        For i = 1 To 7
            lstDates.Items.Add(Date.Today.AddDays(i - 1).ToShortDateString())
        Next
    End Sub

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
    ''' With the preview shown, the cinema list docks to the top to leave room. Otherwise it fills
    ''' the page.
    ''' </summary>
    Protected Overrides Sub ShowPreviewChanged()
        lvwPreview.Visible = Me.ShowPreview
        pnlDates.Visible = Me.ShowPreview
        splSpitter.Visible = Me.ShowPreview

        If Me.ShowPreview Then
            lvwItems.Dock = DockStyle.Top
        Else
            lvwItems.Dock = DockStyle.Fill
        End If
    End Sub
End Class
