' Keeps a saved list of cinemas and turns the movie showtimes scraped for them into notes on a
' device drive. The constructor calls AfterInitialize, which loads the theatre DataSet from an XML
' file or creates it, and builds the empty showtimes schema. The Load handler then fills the list
' view from that DataSet. The add and remove actions and check-box changes edit the DataSet, write
' it back through Save, and redraw the list with RefreshData. GetMovieInfo downloads one theatre
' page and parses it into showtime rows. DisplayPreview shows those rows for the selected theatre,
' and Synchronize collects them for each checked theatre and writes up to two notes per movie,
' depending on an organisation setting.
#Region "Imports"

Imports Galsato.Mark.Springfield.Libraries.PluginLibrary
Imports System.Text
Imports System.Web

#End Region

Partial Public Class MoviesTribute

#Region "Private Member Declarations"

    #Region "Private/Protected Members"

    ''' <summary>
    ''' Looks up the localized status and confirmation strings that are passed to the message,
    ''' progress and dialog calls.
    ''' </summary>
    Private textRes As New System.Resources.ResourceManager("Galsato.Mark.Springfield.Plugins.MoviesTributePlugin.AppText", System.Reflection.Assembly.GetExecutingAssembly)
    ''' <summary>
    ''' Full path of the XML file that holds the theatre list. AfterInitialize sets it, and Save
    ''' writes to it.
    ''' </summary>
    Private dbFile As String
    ''' <summary>
    ''' Holds the theatre list in its first table. Every list, add, remove and sync operation reads
    ''' or edits Tables(0).
    ''' </summary>
    Private ds As DataSet
    ''' <summary>
    ''' Its single "showtimes" table serves as the schema template for GetMovieInfo. Synchronize
    ''' reuses it as the accumulator for every downloaded row.
    ''' </summary>
    Private showtimeDS As DataSet

    #End Region

#End Region

#Region "SDI Interface"

    ''' <summary>
    ''' Must run before the Load handler, because RefreshData and every other handler read ds.
    ''' </summary>
    Public Sub AfterInitialize()
        ds = New DataSet
        ' DataPath comes from the base plugin, so the file name is fixed relative to that folder.
        dbFile = DataPath & "\Showtimes Tribute.xml"

        ' An existing file is read with its embedded schema so column types survive. It then goes
        ' through UpgradeData in case an older version wrote it.
        If IO.File.Exists(dbFile) Then
            ds.ReadXml(dbFile, XmlReadMode.ReadSchema)
            UpgradeData()
        Else
            ' File did not exist so we need to create the schema
            Dim moviesTable As New Data.DataTable("v" & ProductVersion.Replace(".", "_"))
            ' The table is named after the product version, so a version of "2.1.0" gives
            ' "v2_1_0". UpgradeData compares against that name on later loads.
            moviesTable.Columns.Add(New Data.DataColumn("id", Type.GetType("System.Int32")))
            moviesTable.Columns.Add(New Data.DataColumn("sync", Type.GetType("System.Boolean")))
            moviesTable.Columns.Add(New Data.DataColumn("code", Type.GetType("System.String")))
            moviesTable.Columns.Add(New Data.DataColumn("name", Type.GetType("System.String")))
            moviesTable.Columns.Add(New Data.DataColumn("location", Type.GetType("System.String")))
            moviesTable.Columns.Add(New Data.DataColumn("city", Type.GetType("System.String")))
            ' A new, empty list is not saved here. The file is first written by the first Save
            ' after an add.
            ds.Tables.Add(moviesTable)
        End If

        'Set up the data structure for the movie information
        showtimeDS = New DataSet
        Dim showtimeDT As New DataTable()
        ' Tables.Add returns the table it creates, so showtimeDT refers to the table inside
        ' showtimeDS and the columns below become its schema.
        showtimeDT = showtimeDS.Tables.Add("showtimes")
        showtimeDT.Columns.Add("theaterurl", Type.GetType("System.String"))
        showtimeDT.Columns.Add("moviename", Type.GetType("System.String"))
        showtimeDT.Columns.Add("rating", Type.GetType("System.String"))
        showtimeDT.Columns.Add("showtimes", Type.GetType("System.String"))

    End Sub

    ''' <summary>
    ''' Upgrades happen only once per version. After the table is renamed and saved, the next load
    ''' finds a matching name and skips this block.
    ''' </summary>
    Private Sub UpgradeData()
        ' Make sure the schema is the correct version
        Dim moviesVersion As String = "v" & ProductVersion.Replace(".", "_")

        ' Only the first table is checked. For example, a file saved as "v2_0_0" and loaded by
        ' version "2.1.0" is upgraded.
        If Not ds.Tables(0).TableName = moviesVersion Then
            ' Old version so we must upgrade to this one
            If ds.Tables(0).Columns("location") Is Nothing Then
                ' The location column may be missing from older files. AddButtonClicked,
                ' RefreshData and Synchronize all read it, so it is added empty.
                ds.Tables(0).Columns.Add(New Data.DataColumn("location", Type.GetType("System.String")))
            End If
            ' Renaming before Save stamps the file with the current version, so the upgrade does
            ' not run again.
            ds.Tables(0).TableName = moviesVersion
            Save()
        End If

    End Sub

    ''' <summary>
    ''' Clears the same note folder that Synchronize rebuilds.
    ''' </summary>
    Public Overrides Sub RemoveDataFromiPod()
        RemoveAllData()
    End Sub

#End Region

    ''' <summary>
    ''' ds is already filled by the constructor, so the list can be drawn here.
    ''' </summary>
    Private Sub MoviesTribute_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        RefreshData()

    End Sub

#Region "Private Methods"

    ''' <summary>
    ''' Rebuilds the list from scratch on every change. The first column is left blank, subitem 1
    ''' holds the id and subitem 2 holds the code. The remove, check and preview handlers read those
    ''' positions back, so the column order must stay as it is.
    ''' </summary>
    Private Sub RefreshData()

        Dim useAltColor As Boolean = False
        Dim lvi As ListViewItem

        lvwItems.Items.Clear()

        For Each dr As DataRow In ds.Tables(0).Rows
            lvi = New ListViewItem("")
            lvi.SubItems.Add(dr("id").ToString)
            lvi.SubItems.Add(dr("code").ToString)
            lvi.SubItems.Add(dr("name").ToString)
            lvi.SubItems.Add(dr("location").ToString)
            lvi.Checked = CBool(dr("sync"))
            ' useAltColor flips after each row, so even rows are white and odd rows are light
            ' blue, starting with white.
            If useAltColor Then
                lvi.BackColor = System.Drawing.Color.FromArgb(237, 243, 254)
            Else
                lvi.BackColor = System.Drawing.Color.White
            End If
            useAltColor = Not useAltColor
            lvi.UseItemStyleForSubItems = True
            lvwItems.Items.Add(lvi)
        Next

    End Sub

    ''' <summary>
    ''' Writes the schema along with the data, so the ReadSchema load in AfterInitialize restores
    ''' the column types.
    ''' </summary>
    Private Sub Save()
        ds.WriteXml(dbFile, XmlWriteMode.WriteSchema)
    End Sub

#End Region

#Region "Base Plugin properties/methods"

    ''' <summary>
    ''' Runs the two dialogs in order, city search first and theatre picker second. It then appends
    ''' every picked theatre to ds with a new id and sync turned on.
    ''' </summary>
    Public Overloads Overrides Sub AddButtonClicked()

        Dim selTheaters As TheaterList

        ' The status message covers the construction of SearchParameters, so any work done in its
        ' constructor happens while the message is shown.
        OnMessageStart(textRes.GetString("MSG_DOWNLOADING"), textRes.GetString("MSG_DL_CITY_INFO"), False)

        Dim dlg As New SearchParameters

        OnMessageStop()

        If dlg.ShowDialog = DialogResult.OK Then

            Dim SearchText As String
            Dim CityCode As String

            SearchText = dlg.City
            CityCode = dlg.CityCode

            OnMessageStart(textRes.GetString("MSG_DOWNLOADING"), textRes.GetString("MSG_DL_THEATER_INFO"), False)

            ' DoEvents lets pending window messages run so the new status message can paint before
            ' the TheaterList constructor takes over the thread.
            Application.DoEvents()
            selTheaters = New TheaterList(CityCode)
            OnMessageStop()

            If selTheaters.ShowDialog = DialogResult.OK Then

                Dim theatersDT As DataTable = selTheaters.GetTheaterTable()

                Dim highestID As Integer = 0
                ' Sorting by id descending puts the largest id first. If the ids are 3 and 7,
                ' highestID becomes 7 and two new theatres get 8 and 9. An empty table leaves it
                ' at 0, so the first id is 1.
                Dim sortedDR() As DataRow = ds.Tables(0).Select("", "id DESC")
                If sortedDR.Length > 0 Then
                    ' Item(0) is read as the id. In the schema AfterInitialize creates, id is the
                    ' first column.
                    highestID = CInt(sortedDR(0).Item(0))
                End If

                For Each dr As DataRow In theatersDT.Rows

                    highestID += 1

                    Dim moviedr As DataRow = ds.Tables(0).NewRow()

                    moviedr("id") = highestID
                    moviedr("code") = dr("code").ToString
                    moviedr("name") = dr("name").ToString
                    moviedr("location") = dr("location").ToString
                    ' City is the search text typed in the dialog, not the city code. Synchronize
                    ' prints it in the note body.
                    moviedr("city") = SearchText
                    moviedr("sync") = True

                    ds.Tables(0).Rows.Add(moviedr)
                    Save()
                    RefreshData()

                Next
            End If
        End If

    End Sub

    ''' <summary>
    ''' Only the first selected item is removed, after the user confirms with its name shown in the
    ''' prompt.
    ''' </summary>
    Public Overloads Overrides Sub RemoveButtonClicked()

        Dim selRows() As DataRow
        Dim id As Integer

        If lvwItems.SelectedItems.Count > 0 Then

            ' Subitem 1 is the id column written by RefreshData.
            id = Integer.Parse(lvwItems.SelectedItems(0).SubItems(1).Text)
            ' The id is a parsed integer, so the filter is a plain numeric comparison.
            selRows = ds.Tables(0).Select("id = " & id.ToString)

            If selRows.Length > 0 Then
                If MessageBox.Show(String.Format(textRes.GetString("MSG_CONFIRM_REMOVE"), selRows(0)("name").ToString), Application.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                    selRows(0).Delete()
                    Save()

                    RefreshData()
                End If
            End If

        End If

    End Sub

    ''' <summary>
    ''' ItemCheck is raised before the check state changes, so e.NewValue, not the item's Checked
    ''' property, gives the value to store.
    ''' </summary>
    Private Sub lvwItems_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles lvwItems.ItemCheck

        Dim selRows() As DataRow
        Dim id As Integer

        ' Uses e.Index because the changing item need not be the selected one.
        id = Integer.Parse(lvwItems.Items(e.Index).SubItems(1).Text)
        selRows = ds.Tables(0).Select("id = " & id.ToString)

        If selRows.Length > 0 Then
            ' The new state is saved at once, so Synchronize sees it without any further save.
            selRows(0)("sync") = e.NewValue
            Save()
        End If

    End Sub

    ''' <summary>
    ''' Returns a new settings control each time it is called.
    ''' </summary>
    Public Overrides Function GetSettingsControl() As PluginSettingsControl

        Dim control As Settings = New Settings

        Return control

    End Function

    Private Sub lvwItems_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwItems.Resize

        Utilities.ResizeLastListViewColumn(lvwItems)

    End Sub

    Private Sub lvwPreview_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwPreview.Resize

        Utilities.ResizeLastListViewColumn(lvwPreview)

    End Sub

    ''' <summary>
    ''' Deletes the whole note folder under the target drive. Synchronize writes every note under
    ''' this same root name.
    ''' </summary>
    Private Sub RemoveAllData()
        Note.DeleteNoteDirectory(iPodDrive, "Showtimes - Tribute")
    End Sub

    Private Sub lstDates_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        DisplayPreview()

    End Sub

    ''' <summary>
    ''' Each selection change downloads and parses the selected theatre's page again, because
    ''' nothing is cached.
    ''' </summary>
    Private Sub lvwItems_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwItems.SelectedIndexChanged

        DisplayPreview()

    End Sub

    Public Overrides Sub SettingsChanged()
    End Sub

    ''' <summary>
    ''' Does nothing unless ShowPreview is on. With no selection it only clears the preview list.
    ''' </summary>
    Private Sub DisplayPreview()

        Dim movieDT As DataTable
        Dim theatreURL As String

        Try
            ' Any exception is logged rather than shown, and the Finally block always restores the
            ' cursor and clears the message.
            If ShowPreview Then

                lvwPreview.Items.Clear()

                If lvwItems.SelectedItems.Count > 0 Then

                    OnMessageStart(textRes.GetString("MSG_PREVIEW"), textRes.GetString("MSG_PREVIEW"), False)

                    Cursor.Current = Cursors.WaitCursor

                    ' Subitem 2 is the stored code, which GetMovieInfo uses as the URL path on the
                    ' site.
                    theatreURL = lvwItems.SelectedItems(0).SubItems(2).Text

                    movieDT = GetMovieInfo(theatreURL)

                    For Each movieDR As DataRow In movieDT.Rows
                        Dim movieItem As New ListViewItem(movieDR("moviename").ToString)
                        movieItem.SubItems.Add(movieDR("rating").ToString)
                        movieItem.SubItems.Add(movieDR("showtimes").ToString)

                        lvwPreview.Items.Add(movieItem)
                    Next
                End If
            End If
        Catch ex As Exception
            Call LogFile.WriteLog("MoviesTributePlugin.MoviesTribute.DisplayPreview", ex.Message, True, True)
        Finally
            ' Runs on every path, including when ShowPreview is off or nothing is selected.
            Cursor.Current = Cursors.Default
            OnMessageStop()
        End Try

    End Sub

    ''' <summary>
    ''' Returns a copy of the showtimes schema with one row per movie block found. The table stays
    ''' empty if the download fails, the page is a server error page, or the whole parse throws. An
    ''' exception in one movie is logged, and parsing moves on to the next movie.
    ''' </summary>
    Private Function GetMovieInfo(ByVal TheaterURL As String) As DataTable

        Dim internetConnection As New Internet
        ' Clone copies only the columns, so each call returns a fresh table and never touches
        ' showtimeDS.
        Dim movieDT As DataTable = showtimeDS.Tables(0).Clone

        Try

            ' TheaterURL is a path appended to a fixed host, so the stored code must begin with
            ' "/".
            Dim WebURL As String = "http://www.tribute.ca" & TheaterURL
            Dim PageText As String = internetConnection.WebDownloadToString(WebURL)

            ' The download helper reports failure by returning text that starts with "ERROR:", not
            ' by throwing. That text is logged in the Else branch below.
            If Not PageText.StartsWith("ERROR:") Then

                ' A page containing this phrase is treated as a server error page and yields no
                ' rows.
                If PageText.IndexOf("Looks like the server") = -1 Then

                    Dim movieIndex As Integer
                    Dim startIndex As Integer
                    Dim endIndex As Integer
                    Dim cutIndex As Integer
                    Dim linkIndex As Integer

                    'Start by chopping off everything before <div class="content">
                    startIndex = PageText.IndexOf("<div class=""content"">")
                    ' If the marker is missing, the whole page is kept.
                    If startIndex <> -1 Then

                        PageText = PageText.Substring(startIndex)

                    End If

                    'Then chop off everything after <div class="content-50
                    startIndex = PageText.IndexOf("<div class=""content-50")
                    ' Cutting at the first marker keeps only the text before it. A page without it
                    ' keeps its tail.
                    If startIndex <> -1 Then

                        PageText = PageText.Substring(0, startIndex)

                    End If

                    'Then remove everything between <!- and -->
                    Do
                        ' Removes each complete comment in turn. For example, "a<!--x-->b" becomes
                        ' "ab".
                        startIndex = PageText.IndexOf("<!--")
                        If startIndex <> -1 Then
                            endIndex = PageText.IndexOf("-->", startIndex)
                            If endIndex <> -1 Then
                                ' The three characters of "-->" are skipped by the + 3.
                                PageText = PageText.Substring(0, startIndex) & PageText.Substring(endIndex + 3)
                            Else
                                ' An unclosed comment stops the loop and is left in place.
                                startIndex = -1
                            End If
                        Else
                            'If there is no start, then there is no end
                        End If
                    Loop Until startIndex = -1

                    'if there is an "mshow" div we continue
                    Do
                        ' Always searches from the start, because the handled movie's text has
                        ' already been cut from PageText.
                        movieIndex = PageText.IndexOf("<div class=""mshow"">")

                        Try

                            If movieIndex > -1 Then

                                Dim showtimes As String = ""
                                Dim rating As String = ""
                                Dim moviename As String = ""

                                'Chop me out of the text
                                PageText = PageText.Substring(movieIndex)

                                'Make sure we start on the next movie
                                endIndex = PageText.IndexOf("<div class=""mshow""", 10)
                                Dim moviePage As String
                                ' The next block is searched from offset 10, past this block's own
                                ' opening tag. moviePage then holds exactly one movie, and
                                ' PageText keeps the rest. The last movie takes all the remaining
                                ' text.
                                If endIndex > -1 Then
                                    moviePage = PageText.Substring(0, endIndex)
                                    PageText = PageText.Substring(endIndex)
                                Else
                                    moviePage = PageText
                                    PageText = ""
                                End If

                                'Get the movie name
                                'Get rid of all the junk before the move name
                                moviePage = moviePage.Substring(moviePage.IndexOf("<strong>") + 8)
                                ' The name may be wrapped in a link. Skipping the opening tag
                                ' leaves the link text.
                                If moviePage.StartsWith("<a") Then
                                    moviePage = moviePage.Substring(moviePage.IndexOf(">") + 1)
                                End If

                                'The movie name is everything up to the tag
                                endIndex = moviePage.IndexOf("<")
                                ' The name runs up to the next tag, with line breaks removed and
                                ' the ends trimmed. It is HTML-decoded only when stored.
                                moviename = moviePage.Substring(0, endIndex).Replace(vbCr, "").Replace(vbLf, "").Trim

                                'Remove everything up through the first </strong>
                                moviePage = moviePage.Substring(moviePage.IndexOf("</strong>") + 9)

                                'Get the rating
                                'This should begin with the last break
                                endIndex = moviePage.IndexOf("<br")

                                'If we can't find it in the first few characters, don't touch it, cause there is no rating!
                                cutIndex = moviePage.IndexOfAny(New Char() {"["c, "("c})
                                ' A bracket counts as the rating only if it comes before the first
                                ' "<br". For example, "(PG)<br" gives the rating "PG", while a
                                ' bracket found later in the showtimes is ignored.
                                If cutIndex > -1 AndAlso cutIndex < endIndex Then

                                    moviePage = moviePage.Substring(cutIndex + 1)

                                    'It will either end with a ")" or a "]" depending on the punctuation used!
                                    rating = moviePage.Substring(0, moviePage.IndexOfAny(New Char() {"]"c, ")"c})).Replace(vbCr, "").Replace(vbLf, "").Trim

                                End If


                                'Now get each row
                                Do
                                    ' Each pass handles one showtime row. The loop ends when no
                                    ' more rows remain in this movie's text.
                                    startIndex = moviePage.IndexOf("<div class=""rsd""")
                                    If startIndex > -1 Then

                                        moviePage = moviePage.Substring(startIndex)

                                        Dim onestime As String = ""
                                        Dim theatreData As String = ""
                                        Dim theatreInfo As String = ""

                                        'Get the showtimes
                                        'Start cutting from the <div class="rsd"> tag we used to find this movie
                                        moviePage = moviePage.Substring(moviePage.IndexOf(">") + 1)
                                        ' The times are the text between the row's opening tag and
                                        ' the next tag.
                                        endIndex = moviePage.IndexOf("<")

                                        'This is what we keep for showtimes
                                        onestime = moviePage.Substring(0, endIndex)

                                        'Now check for a theater
                                        endIndex = moviePage.IndexOf("<div class=""rst""")
                                        ' The theatre text is optional; without an "rst" div
                                        ' the row holds only its times. Opening link tags and
                                        ' "</a>" are removed so only the link text remains,
                                        ' and &nbsp; becomes a space.
                                        If endIndex > -1 Then

                                            ' Skips to the end of the opening tag, so the theatre
                                            ' text starts after its ">".
                                            moviePage = moviePage.Substring(endIndex)
                                            moviePage = moviePage.Substring(moviePage.IndexOf(">") + 1)

                                            'This should be the theater data
                                            theatreData = moviePage.Substring(0, moviePage.IndexOf("</div>"))

                                            'Remove any self-links!
                                            Do
                                                ' Each pass removes one opening link tag, from "<a"
                                                ' through its ">". A link with text "Cinema" ends up
                                                ' as just "Cinema" once "</a>" is stripped below.
                                                linkIndex = theatreData.IndexOf("<a")
                                                If linkIndex <> -1 Then
                                                    theatreData = theatreData.Remove(linkIndex, theatreData.IndexOf(">", linkIndex) - linkIndex + 1)
                                                End If
                                            Loop Until linkIndex = -1
                                            theatreData = theatreData.Replace("</a>", "")
                                            theatreData = theatreData.Replace("&nbsp;", " ")
                                        End If

                                        ' Rows are joined with " | ". Two rows give "1:00 A | 4:00
                                        ' B", and Synchronize later splits them back into separate
                                        ' lines.
                                        If showtimes.Length > 0 Then
                                            showtimes &= " | "
                                        End If

                                        ' When there is no theatre text, this ends with a space,
                                        ' which is trimmed only when the whole value is split in
                                        ' the note.
                                        showtimes &= onestime.Trim & " " & theatreData.Trim

                                    End If
                                Loop Until startIndex = -1

                                'Add the movie/rating/showtimes line to the datatable
                                Dim movieDR As DataRow = movieDT.NewRow

                                ' The row keeps the code it was fetched with. Synchronize uses it
                                ' to find its theatre again.
                                movieDR("theaterurl") = TheaterURL
                                movieDR("moviename") = HttpUtility.HtmlDecode(moviename)
                                movieDR("rating") = rating
                                movieDR("showtimes") = showtimes

                                movieDT.Rows.Add(movieDR)
                            End If

                        Catch ex As Exception
                            ' A failure in one movie loses only that movie. The loop continues
                            ' because PageText has usually been cut past it already.
                            LogFile.WriteLog("MoviesTribute.GetMovieInfo", ex.Message, True, True)
                        End Try

                    Loop Until movieIndex = -1

                End If

            Else
                LogFile.WriteLog("MoviesTribute.GetMovieInfo", "Web Download Error:" & vbCrLf & PageText, True, True)
            End If

        Catch ex As Exception
            LogFile.WriteLog("MoviesTribute.GetMovieInfo", ex.Message, True, True)
        End Try

        ' Callers always get a table with the showtimes schema, never Nothing.
        Return movieDT

    End Function

    ''' <summary>
    ''' Fetches the pages for every checked theatre into a fresh copy of showtimeDS, unless the user
    ''' cancels. It then rebuilds the whole note folder from those rows.
    ''' </summary>
    Public Overrides Sub Synchronize()

        Dim internetConnection As New Internet
        Dim orgPref As String
        Dim db As New SettingsDB
        ' The organisation setting is uppercased. "B" writes both trees, "T" writes by theatre
        ' only, "M" writes by movie only, and any other value writes no notes.
        orgPref = db.GetSetting("Movies - Tribute", "Orgnization", "B").ToUpper
        Dim itemIndex As Integer = 0
        Dim numToSync As Integer = 0

        Try
            ' Clone keeps the schema but drops the rows from the last sync, so notes are built
            ' only from this run's downloads.
            showtimeDS = showtimeDS.Clone

            'Count the number that need synching
            For Each theaterDR As DataRow In ds.Tables(0).Rows
                If CBool(theaterDR("sync")) Then
                    numToSync += 1
                End If
            Next

            ' The maximum is the number of checked theatres, so itemIndex reaches it after the
            ' last fetch.
            OnProgressStart(textRes.GetString("MSG_SYNCHRONIZING"), textRes.GetString("MSG_SYNC_SHOWTIMES"), 0, numToSync, itemIndex, True)

            For Each theaterDR As DataRow In ds.Tables(0).Rows

                'Skip the rest once the user has cancelled
                If Not ProgressCancelled AndAlso CBool(theaterDR("sync")) Then

                    ' Counts only the theatres actually fetched, which keeps the progress value
                    ' inside the range set above.
                    itemIndex += 1
                    OnProgressUpdate(textRes.GetString("MSG_SYNC_SHOWTIMES") & Environment.NewLine & theaterDR("name").ToString, itemIndex)

                    ' The schemas match and there is no primary key, so Merge appends these rows
                    ' to the accumulated set. Checking ProgressCancelled before each theatre stops
                    ' further downloads once the user cancels.
                    Dim movieDT As DataTable = GetMovieInfo(CStr(theaterDR("code")))

                    'Merge the info into the showtimes dataset
                    showtimeDS.Merge(movieDT)

                End If

            Next

            'Write the notes if we weren't cancelled
            If Not ProgressCancelled Then

                ' The old notes are deleted only after all downloads finish, so a cancelled sync
                ' leaves the previous notes in place.
                Note.DeleteNoteDirectory(iPodDrive, "Showtimes - Tribute")

                For Each movieDR As DataRow In showtimeDS.Tables(0).Rows
                    ' Finds the theatre by the code stored in the row. Single quotes are doubled
                    ' so the filter expression stays valid when a code contains one.
                    Dim theaterDRows() As DataRow = ds.Tables(0).Select("code = '" & movieDR("theaterurl").ToString.Replace("'", "''") & "'")

                    If theaterDRows.GetLength(0) > 0 Then
                        Dim theaterDR As DataRow = theaterDRows(0)

                        Dim theaterName As String = theaterDR("name").ToString

                        'Get the theater location info
                        Dim theaterCity As String = ""
                        Dim theaterLoc As String = ""

                        ' City and location start empty, and their lines are left out of the note
                        ' when they are empty.
                        If Not theaterDR("city") Is Nothing Then
                            theaterCity = theaterDR("city").ToString()
                        End If
                        If Not theaterDR("location") Is Nothing Then
                            theaterLoc = theaterDR("location").ToString()
                        End If

                        ' Pass 0 writes the by-theatre note and pass 1 the by-movie note. With
                        ' "B", a movie at theatre X gets "By Theatre\X" titled with the movie, and
                        ' "By Movie\<movie>" titled X.
                        For n As Integer = 0 To 1
                            If orgPref = "B" OrElse (orgPref = "T" AndAlso n = 0) OrElse (orgPref = "M" AndAlso n = 1) Then
                                Dim path As String
                                Dim title As String
                                If n = 0 Then
                                    Dim directory As String
                                    If orgPref = "B" Then
                                        directory = "By Theatre\"
                                    Else
                                        directory = ""
                                    End If
                                    path = directory & theaterName
                                    title = movieDR("moviename").ToString
                                Else
                                    Dim directory As String
                                    If orgPref = "B" Then
                                        directory = "By Movie\"
                                    Else
                                        directory = ""
                                    End If
                                    path = directory & movieDR("moviename").ToString
                                    title = theaterName
                                End If
                                ' The folder path is passed through the utility before use,
                                ' because theatre and movie names become directory names.
                                path = Utilities.MakeValidFileSystemName(path, True)

                                ' Build the note body
                                Dim noteText As New Text.StringBuilder
                                noteText.Append("Theatre:   " & theaterName & Environment.NewLine & Environment.NewLine)
                                ' The blank line after the theatre name is always written, while
                                ' the location and city lines are optional.
                                If theaterLoc.Length > 0 Then
                                    noteText.Append("Location:  " & theaterLoc & Environment.NewLine)
                                End If
                                If theaterCity.Length > 0 Then
                                    noteText.Append("City:      " & theaterCity & Environment.NewLine & Environment.NewLine)
                                End If

                                noteText.Append("Movie:     " & movieDR("moviename").ToString & Environment.NewLine & Environment.NewLine)
                                noteText.Append("Rating:    " & movieDR("rating").ToString & Environment.NewLine & Environment.NewLine)
                                noteText.Append("Showtimes:" & Environment.NewLine)
                                ' Each " | " separator becomes a line break, so every showtime row
                                ' gets its own line, and any remaining "|" is split the same way.
                                noteText.Append(movieDR("showtimes").ToString.Replace(" | ", Environment.NewLine).Replace("|", Environment.NewLine))

                                ' Every note goes under the same root folder that was deleted
                                ' above and that RemoveAllData clears.
                                Call Note.TransferNoteToiPod(iPodDrive, title, noteText.ToString, "Showtimes - Tribute\" & path)
                            End If
                        Next
                    End If

                Next
            End If

        Catch ex As Exception
            LogFile.WriteLog("ShowtimesTribute.Sync", ex.Message, True, True)
        Finally
            ' Closes the progress display on success, cancellation or a logged failure.
            OnProgressStop()
        End Try

    End Sub

    ''' <summary>
    ''' Hides the preview list and splitter together when preview is off.
    ''' </summary>
    Protected Overrides Sub ShowPreviewChanged()
        lvwPreview.Visible = ShowPreview
        splSpitter.Visible = ShowPreview

        If ShowPreview Then
            ' With preview on, the item list is docked to the top so the preview has space below
            ' it. Otherwise it fills the control.
            lvwItems.Dock = DockStyle.Top
        Else
            lvwItems.Dock = DockStyle.Fill
        End If
    End Sub

#End Region

#Region " Constructor "

    ''' <summary>
    ''' AfterInitialize runs after InitializeComponent, so the controls exist and ds is filled
    ''' before the Load handler calls RefreshData.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        Me.InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        Me.AfterInitialize()

    End Sub

#End Region

End Class
