' Exports the rows of SongTable as a music listing in one of four formats: plain text, CSV, a flat
' HTML page or a collapsible HTML tree. On load the dialog restores the column choices,
' destination path and format from SettingsDB. On OK it turns the checked columns into include
' flags and a sort string, and sorts the rows into drArray. It then fills blank genre, artist and
' album values, opens the shared writer and hands off to the export method for the chosen format.
' The HTML exports first reload title, colours and fonts from the same settings section, and the
' dialog state is saved only after an export finishes.
Imports System.Data
Imports System.IO
Imports Galsato.Mark.Springfield.Libraries.PluginLibrary
Imports System.Text
Imports System.Runtime.Serialization
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Resources
Imports System.Reflection
Imports System.Threading

Public Class Parameters
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every caption and message is looked up by key in the AppText resources of this assembly. The
    ''' list captions and the comparisons in btnOK_Click use the same GetString keys, so they match
    ''' as long as the UI culture is the same at load and at OK.
    ''' </summary>
    Private textRes As New ResourceManager("Galsato.Mark.Springfield.Plugins.MusicListingPlugin.AppText", Assembly.GetExecutingAssembly)

    ' dialog values
    Private destination As String

    ''' <summary>
    ''' Every export method reads these flags to choose its columns, headings and summary rows.
    ''' btnOK_Click clears and recomputes all ten from the checked list before each export, while
    ''' other callers of the public HTML exports get whatever values the flags hold at that moment.
    ''' </summary>
    Public includeGenre As Boolean
    Public includeArtist As Boolean
    Public includeAlbum As Boolean
    Public includeTrack As Boolean
    Public includeTitle As Boolean
    Public includeYear As Boolean
    Public includeBitrate As Boolean
    Public includeSize As Boolean
    Public includeRating As Boolean
    Public includePlaycount As Boolean

    ''' <summary>
    ''' Encoding name used both for the StreamWriter opened in btnOK_Click and for the charset
    ''' written into the HTML meta tag, so the declared and the actual encoding agree;
    ''' AfterInitialize sets it from the thread culture.
    ''' </summary>
    Private charSet As String
    ''' <summary>
    ''' Charset written into the meta tag only when ExportStaticHTML runs with Preview set; the
    ''' bytes are encoded by whatever writer that caller passes in.
    ''' </summary>
    Private previewCharSet As String

    ''' <summary>
    ''' DataTable sort expression built from the checked columns; checking genre and title gives ",
    ''' genre, title", which becomes " genre, title" once the leading comma is cut off.
    ''' </summary>
    Private sort As String

    ' other instance variables
    Private drArray() As DataRow
    ''' <summary>
    ''' Shared output writer: ExportText and ExportCSV write through this field, while the two HTML
    ''' exports receive the same writer as a parameter.
    ''' </summary>
    Private sw As StreamWriter

    ' Style Editor values
    Private title As String
    ''' <summary>
    ''' These style values are only the starting point, because GetHTMLFontStyles overwrites them
    ''' from stored settings before every HTML export. Each setting that was never stored falls back
    ''' to the current field value, so these initialisers act as the defaults.
    ''' </summary>
    Private backgroundColor As Color = Color.White
    Private titleFont As Font = New Font("Verdana", 12, FontStyle.Regular)
    Private subtitleFont As Font = New Font("Verdana", 6, FontStyle.Regular)
    Private genreFont As Font = New Font("Verdana", 8, FontStyle.Regular)
    Private artistFont As Font = New Font("Verdana", 8, FontStyle.Regular)
    Private albumFont As Font = New Font("Verdana", 8, FontStyle.Regular)
    Private songFont As Font = New Font("Verdana", 8, FontStyle.Regular)
    Private yearFont As Font = New Font("Verdana", 8, FontStyle.Regular)
    Private bitrateFont As Font = New Font("Verdana", 8, FontStyle.Regular)
    Private trackFont As Font = New Font("Verdana", 8, FontStyle.Regular)
    Private sizeFont As Font = New Font("Verdana", 8, FontStyle.Regular)
    Private ratingFont As Font = New Font("Verdana", 8, FontStyle.Regular)
    Private playcountFont As Font = New Font("Verdana", 8, FontStyle.Regular)
    ''' <summary>
    ''' Each colour pairs with the font of the same name, and convertFontToCSS turns the pair into
    ''' the CSS rule for that element's class.
    ''' </summary>
    Private titleColor As Color = Color.Black
    Private subtitleColor As Color = Color.Black
    Private genreColor As Color = Color.Navy
    Private artistColor As Color = Color.Maroon
    Private albumColor As Color = Color.Green
    Private songColor As Color = Color.Black
    Private yearColor As Color = Color.Maroon
    Private bitrateColor As Color = Color.Maroon
    Private trackColor As Color = Color.Maroon
    Private sizeColor As Color = Color.Maroon
    Private ratingColor As Color = Color.Maroon
    Private playcountColor As Color = Color.Maroon

    ''' <summary>
    ''' InitializeComponent must run before AfterInitialize, which fills clbElements and sets the
    ''' destination box and radio buttons that the designer code creates.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        AfterInitialize()
    End Sub

    Private _SongTable As DataTable
    ''' <summary>
    ''' Source rows for every export and for the style-editor sample. It must be set before OK or
    ''' the style editor is used. Its rows must carry the genre, artist, album, track, title, year,
    ''' bitrate, size, rating and playcount columns, which the exports read by name.
    ''' </summary>
    Public Property SongTable() As DataTable
        Get
            Return _SongTable
        End Get
        Set(ByVal Value As DataTable)
            _SongTable = Value
        End Set
    End Property

    ''' <summary>
    ''' Restores the dialog from the Export Listing settings section. The ten items are added in a
    ''' fixed order, and SaveSettings reads them back by index 0 to 9, so the two orders must stay
    ''' the same. Missing settings default to every column checked and to static HTML as the format.
    ''' </summary>
    Private Sub AfterInitialize()
        Dim mySettings As SettingsDB

        ' A SettingsDB instance is created per call here, in GetHTMLFontStyles and in
        ' SaveSettings, and all three use the Export Listing section.
        mySettings = New SettingsDB

        ' populate the checked list box
        Dim iIndex As Integer

        ' Items.Add returns the new item's index, which is used at once to apply the stored
        ' checked state; Convert.ToBoolean accepts the True or False text that SaveSettings
        ' writes.
        iIndex = Me.clbElements.Items.Add(textRes.GetString("TXT_GENRE"))
        Me.clbElements.SetItemChecked(iIndex, Convert.ToBoolean(mySettings.GetSetting("Export Listing", "ListingIncludeGenre", "true")))

        iIndex = Me.clbElements.Items.Add(textRes.GetString("TXT_ARTIST"))
        Me.clbElements.SetItemChecked(iIndex, Convert.ToBoolean(mySettings.GetSetting("Export Listing", "ListingIncludeArtist", "true")))

        iIndex = Me.clbElements.Items.Add(textRes.GetString("TXT_ALBUM"))
        Me.clbElements.SetItemChecked(iIndex, Convert.ToBoolean(mySettings.GetSetting("Export Listing", "ListingIncludeAlbum", "true")))

        iIndex = Me.clbElements.Items.Add(textRes.GetString("TXT_TRACK"))
        Me.clbElements.SetItemChecked(iIndex, Convert.ToBoolean(mySettings.GetSetting("Export Listing", "ListingIncludeTrack", "true")))

        iIndex = Me.clbElements.Items.Add(textRes.GetString("TXT_TITLE"))
        Me.clbElements.SetItemChecked(iIndex, Convert.ToBoolean(mySettings.GetSetting("Export Listing", "ListingIncludeTitle", "true")))

        iIndex = Me.clbElements.Items.Add(textRes.GetString("TXT_YEAR"))
        Me.clbElements.SetItemChecked(iIndex, Convert.ToBoolean(mySettings.GetSetting("Export Listing", "ListingIncludeYear", "true")))

        iIndex = Me.clbElements.Items.Add(textRes.GetString("TXT_BITRATE"))
        Me.clbElements.SetItemChecked(iIndex, Convert.ToBoolean(mySettings.GetSetting("Export Listing", "ListingIncludeBitrate", "true")))

        iIndex = Me.clbElements.Items.Add(textRes.GetString("TXT_SIZE"))
        Me.clbElements.SetItemChecked(iIndex, Convert.ToBoolean(mySettings.GetSetting("Export Listing", "ListingIncludeSize", "true")))

        iIndex = Me.clbElements.Items.Add(textRes.GetString("TXT_RATING"))
        Me.clbElements.SetItemChecked(iIndex, Convert.ToBoolean(mySettings.GetSetting("Export Listing", "ListingIncludeRating", "true")))

        iIndex = Me.clbElements.Items.Add(textRes.GetString("TXT_PLAYCOUNT"))
        Me.clbElements.SetItemChecked(iIndex, Convert.ToBoolean(mySettings.GetSetting("Export Listing", "ListingIncludePlaycount", "true")))

        ' The path is set before the radio buttons. Assigning Checked fires a format's
        ' CheckedChanged handler whenever the value changes, and the handler can then rewrite the
        ' stored path's extension. For example, a stored "list.html" becomes "list.csv" if CSV
        ' comes back checked.
        txtDestination.Text = mySettings.GetSetting("Export Listing", "ListingDestinationPath", "")

        ' Whatever combination ends up checked, btnOK_Click tests CSV, static HTML and the tree in
        ' that order and treats anything else as plain text.
        radFormatHTMLTree.Checked = Convert.ToBoolean(mySettings.GetSetting("Export Listing", "ListingFormatDynamic", "false"))
        radFormatCSV.Checked = Convert.ToBoolean(mySettings.GetSetting("Export Listing", "ListingFormatCSV", "false"))
        radFormatHTMLStatic.Checked = Convert.ToBoolean(mySettings.GetSetting("Export Listing", "ListingFormatStatic", "true"))
        radFormatText.Checked = Convert.ToBoolean(mySettings.GetSetting("Export Listing", "ListingFormatText", "false"))

        ' Only the exact culture name ja-JP selects Shift_JIS for written files. Every other name,
        ' such as "ja" or "en-US", gets UTF-8, and previews declare UTF-8 in every culture.
        Dim appCulture As String = Thread.CurrentThread.CurrentCulture.Name

        If appCulture = "ja-JP" Then
            charSet = "Shift_JIS"
            previewCharSet = "UTF-8"
        Else
            charSet = "UTF-8"
            previewCharSet = "UTF-8"
        End If

    End Sub

    ''' <summary>
    ''' Leaving with Cancel writes no settings; only a completed export in btnOK_Click saves the
    ''' dialog state.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Both HTML formats use the .html extension, so switching between the static page and the tree
    ''' leaves the path as it is.
    ''' </summary>
    Private Sub radFormatHTMLStatic_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radFormatHTMLStatic.CheckedChanged
        If radFormatHTMLStatic.Checked Then
            txtDestination.Text = ChangeExtension(txtDestination.Text, "html")
        End If
    End Sub

    Private Sub radFormatHTMLTree_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radFormatHTMLTree.CheckedChanged
        If radFormatHTMLTree.Checked Then
            txtDestination.Text = ChangeExtension(txtDestination.Text, "html")
        End If
    End Sub

    ''' <summary>
    ''' Each format handler runs both when its button is checked and when it is unchecked, and the
    ''' Checked test limits the rename to the button that became selected.
    ''' </summary>
    Private Sub radFormatCSV_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radFormatCSV.CheckedChanged
        If radFormatCSV.Checked Then
            txtDestination.Text = ChangeExtension(txtDestination.Text, "csv")
        End If
    End Sub

    Private Sub radFormatText_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radFormatText.CheckedChanged
        If radFormatText.Checked Then
            txtDestination.Text = ChangeExtension(txtDestination.Text, "txt")
        End If
    End Sub

    ''' <summary>
    ''' Replaces a short extension and leaves anything else alone. The last dot must not be the
    ''' first character, and the text from that dot on, dot included, must be at most five
    ''' characters. With "csv", "C:\Music\list.html" becomes "C:\Music\list.csv". "C:\My.Music\list"
    ''' stays unchanged because ".Music\list" is too long. "list", "" and ".html" are returned as
    ''' given.
    ''' </summary>
    Private Function ChangeExtension(ByVal FileName As String, ByVal NewExtension As String) As String
        Dim newValue As String = FileName
        Dim extPos As Integer = newValue.LastIndexOf(".")
        If extPos > 0 AndAlso newValue.Substring(extPos).Length <= 5 Then
            newValue = newValue.Substring(0, extPos) & "." & NewExtension
        End If
        Return newValue
    End Function

    ''' <summary>
    ''' The folder browser returns only a directory, so a file name from the resources plus the
    ''' checked format's extension is appended to it. The tree format uses its own resource name,
    ''' and a cancelled browse leaves the text box untouched.
    ''' </summary>
    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        dlgBrowse.Description = textRes.GetString("MSG_SELECT_DIR")
        dlgBrowse.SelectedPath = txtDestination.Text.Trim()

        ' Any result other than Cancel counts as a choice. The box is overwritten with the bare
        ' folder before a file name is added, and with no format checked only that folder remains.
        If dlgBrowse.ShowDialog <> Windows.Forms.DialogResult.Cancel Then
            txtDestination.Text = dlgBrowse.SelectedPath

            If radFormatText.Checked Then
                txtDestination.Text &= "\" & textRes.GetString("FIL_MUSIC_LISTING") & ".txt"
            End If

            If radFormatCSV.Checked Then
                txtDestination.Text &= "\" & textRes.GetString("FIL_MUSIC_LISTING") & ".csv"
            End If

            If radFormatHTMLStatic.Checked Then
                txtDestination.Text &= "\" & textRes.GetString("FIL_MUSIC_LISTING") & ".html"
            End If

            If radFormatHTMLTree.Checked Then
                txtDestination.Text &= "\" & textRes.GetString("FIL_MUSIC_LISTING_TREE") & ".html"
            End If
        End If
    End Sub

    ''' <summary>
    ''' Hands the style editor a sample of at most 40 rows, sorted by genre, artist, album, track
    ''' and title. An empty table gives numCAL 0, and the upper bound of -1 then declares a
    ''' zero-length array in Visual Basic.
    ''' </summary>
    Private Sub btnStyleEditor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStyleEditor.Click
        ' grab the first 40 from the selection
        Dim tmpTable() As DataRow = SongTable.Select("", "genre, artist, album, track, title")
        Dim numCAL As Integer = tmpTable.Length
        If numCAL > 40 Then
            numCAL = 40
        End If

        Dim styleTable(numCAL - 1) As DataRow
        For i As Integer = 0 To numCAL - 1 Step 1
            styleTable(i) = tmpTable(i)
        Next

        ' The editor is shown modally and disposed once it closes. Nothing is read back from it
        ' here, because the HTML exports take their styles only from the settings that
        ' GetHTMLFontStyles reads.
        Dim se As New StyleEditor(styleTable)
        se.ShowDialog(Me)
        se.Dispose()
    End Sub

    ''' <summary>
    ''' Validates the input, then runs one export. A blank destination or no checked column shows a
    ''' message and stops before any file is opened. On success the writer is closed, the dialog
    ''' state is saved and a completion message is shown.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If txtDestination.Text.Trim.Length > 0 Then
            If clbElements.CheckedItems.Count > 0 Then
                Try
                    destination = txtDestination.Text.Trim

                    ' All flags are cleared first so that a column unchecked since the last export
                    ' does not stay switched on from the previous run.
                    includeGenre = False
                    includeArtist = False
                    includeAlbum = False
                    includeTrack = False
                    includeTitle = False
                    includeYear = False
                    includeBitrate = False
                    includeSize = False
                    includeRating = False
                    includePlaycount = False

                    sort = ""

                    ' CheckedItems comes back in list order, so the sort keys always follow the
                    ' fixed order genre, artist, album, track, title, year, bitrate, size, rating,
                    ' playcount, whatever order the user ticked them in. Checking album and then
                    ' genre gives ", genre, album".
                    For Each itemChecked As String In clbElements.CheckedItems
                        If itemChecked = textRes.GetString("TXT_GENRE") Then
                            sort &= ", genre"
                            includeGenre = True
                        ElseIf itemChecked = textRes.GetString("TXT_ARTIST") Then
                            sort &= ", artist"
                            includeArtist = True
                        ElseIf itemChecked = textRes.GetString("TXT_ALBUM") Then
                            sort &= ", album"
                            includeAlbum = True
                        ElseIf itemChecked = textRes.GetString("TXT_TRACK") Then
                            sort &= ", track"
                            includeTrack = True
                        ElseIf itemChecked = textRes.GetString("TXT_TITLE") Then
                            sort &= ", title"
                            includeTitle = True
                        ElseIf itemChecked = textRes.GetString("TXT_YEAR") Then
                            sort &= ", year"
                            includeYear = True
                        ElseIf itemChecked = textRes.GetString("TXT_BITRATE") Then
                            sort &= ", bitrate"
                            includeBitrate = True
                        ElseIf itemChecked = textRes.GetString("TXT_SIZE") Then
                            sort &= ", size"
                            includeSize = True
                        ElseIf itemChecked = textRes.GetString("TXT_RATING") Then
                            sort &= ", rating"
                            includeRating = True
                        ElseIf itemChecked = textRes.GetString("TXT_PLAYCOUNT") Then
                            sort &= ", playcount"
                            includePlaycount = True
                        End If
                    Next

                    ' get rid of the leading comma
                    sort = sort.Substring(1)

                    ' now sort the data
                    drArray = SongTable.Select("", sort)

                    ' populate the blank fields
                    For Each childSong As DataRow In drArray
                        ' Select returns the table's own DataRow objects, so these placeholders
                        ' are written into SongTable itself and appear in later exports and in the
                        ' style sample. The order of drArray was fixed before this step, so a row
                        ' with a blank value keeps the place where the blank sorted. Only the
                        ' three grouping fields get a placeholder; a blank title is written as it
                        ' is.
                        If childSong("genre").ToString.Trim.Length = 0 Then
                            childSong("genre") = "[" & String.Format(textRes.GetString("TXT_NO_ELEMENT"), textRes.GetString("TXT_GENRE")) & "]"
                        End If

                        If childSong("artist").ToString.Trim.Length = 0 Then
                            childSong("artist") = "[" & String.Format(textRes.GetString("TXT_NO_ELEMENT"), textRes.GetString("TXT_ARTIST")) & "]"
                        End If

                        If childSong("album").ToString.Trim.Length = 0 Then
                            childSong("album") = "[" & String.Format(textRes.GetString("TXT_NO_ELEMENT"), textRes.GetString("TXT_ALBUM")) & "]"
                        End If
                    Next

                    ' create the output file
                    sw = New StreamWriter(destination, False, System.Text.Encoding.GetEncoding(charSet))

                    ' write the stuff out
                    If radFormatCSV.Checked Then
                        ' ExportCSV and ExportText take no arguments, so they depend on sw and
                        ' drArray being set just above; the HTML exports receive those same two
                        ' values as arguments.
                        ExportCSV()
                    ElseIf radFormatHTMLStatic.Checked Then
                        Me.ExportStaticHTML(sw, drArray, False)
                    ElseIf radFormatHTMLTree.Checked Then
                        Me.ExportDynamicHTML(sw, drArray)
                    Else
                        ' by default export as plain text
                        ExportText()
                    End If

                    ' The export methods pass their errors on to the Catch below, which closes the
                    ' file and shows the error, so a failed listing saves no settings and shows no
                    ' completion message.
                    sw.Close()

                    SaveSettings()

                    MessageBox.Show(textRes.GetString("MSG_EXPORT_COMPLETE"), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Catch e1 As Exception
                    ' The check covers an error on the first export, which can arrive before any
                    ' writer has been created.
                    If Not sw Is Nothing Then
                        sw.Close()
                    End If
                    MessageBox.Show(e1.Message, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                End Try
            Else
                MessageBox.Show(textRes.GetString("MSG_NO_CHECKED"), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return
            End If
        Else
            MessageBox.Show(textRes.GetString("MSG_SELECT_FOLDER"), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

    End Sub

    ''' <summary>
    ''' Writes a single flat HTML page. It contains a style block from the stored fonts and colours,
    ''' a title and date line, a summary table of counts and total size, then one table row per
    ''' heading change and per song. With Preview set, errors appear in a message box and the meta
    ''' tag declares previewCharSet; otherwise errors are rethrown. The writer is never closed here,
    ''' because the caller owns it.
    ''' </summary>
    Public Sub ExportStaticHTML(ByVal sw As StreamWriter, ByVal data() As DataRow, ByVal Preview As Boolean)
        Try
            Dim resultTable As DataTable
            Dim row As DataRow
            Dim filteredArray() As DataRow
            Dim numAlbums As Integer = 0
            Dim numArtists As Integer = 0
            Dim numGenres As Integer = 0
            Dim totalSize As Double = 0
            Dim compareField As String = Nothing
            Dim compareCharset As String

            ' Title, colours and fonts are reloaded from settings on every call, so the page
            ' always uses the latest stored style.
            GetHTMLFontStyles()

            ' loop through data for summaries
            If Not Me.SongTable Is Nothing Then
                resultTable = Me.SongTable.Clone
                For Each row In data
                    resultTable.Rows.Add(row.ItemArray)
                Next

                filteredArray = resultTable.Select("", "album")
                ' Distinct values are counted by sorting on one column and counting each change
                ' from the previous row; for example, albums sorted as A, A, B give 2.
                ' compareField starts as Nothing, which Visual Basic string comparison treats as
                ' an empty string, so the first row counts unless its value is empty. Counting
                ' goes by name alone, so two albums with the same title count once.
                For Each row In filteredArray
                    If row("album").ToString <> compareField Then
                        compareField = row("album").ToString
                        numAlbums += 1
                    End If
                    ' Sizes are summed over every row and divided by 1024 once afterwards. Rows of
                    ' 3,000,000 and 2,120,000 total 5,000 after the division and print as "5,000
                    ' KB".
                    totalSize += Convert.ToDouble(row("size"))
                Next

                totalSize /= 1024

                filteredArray = resultTable.Select("", "artist")
                compareField = Nothing
                For Each row In filteredArray
                    If row("artist").ToString <> compareField Then
                        compareField = row("artist").ToString
                        numArtists += 1
                    End If
                Next

                filteredArray = resultTable.Select("", "genre")
                compareField = Nothing
                For Each row In filteredArray
                    If row("genre").ToString <> compareField Then
                        compareField = row("genre").ToString
                        numGenres += 1
                    End If
                Next
            End If

            ' Only the declared charset changes with Preview; the actual encoding comes from the
            ' writer the caller supplied.
            If Preview Then
                compareCharset = previewCharSet
            Else
                compareCharset = charSet
            End If

            sw.WriteLine("<html>")
            sw.WriteLine("<head>")
            sw.WriteLine("<META http-equiv=""Content-type"" content=""text/html; charset=" & compareCharset & """>")
            sw.WriteLine("    <title>" & title & "</title>")
            sw.WriteLine("    <style type=""text/css"">")
            sw.WriteLine("        TD.subtitle { ")
            sw.WriteLine("            " & convertFontToCSS(subtitleFont, subtitleColor))
            sw.WriteLine("            }")
            sw.WriteLine("        TD.genre {")
            sw.WriteLine("            " & convertFontToCSS(genreFont, genreColor))
            sw.WriteLine("            }")
            sw.WriteLine("        TD.artist { ")
            sw.WriteLine("            " & convertFontToCSS(artistFont, artistColor))
            sw.WriteLine("            }")
            sw.WriteLine("        TD.album {")
            sw.WriteLine("            " & convertFontToCSS(albumFont, albumColor))
            sw.WriteLine("            }")
            sw.WriteLine("        TD.song {")
            sw.WriteLine("            " & convertFontToCSS(songFont, songColor))
            sw.WriteLine("            }")
            sw.WriteLine("        TD.title {")
            sw.WriteLine("            " & convertFontToCSS(titleFont, titleColor))
            sw.WriteLine("            }")
            sw.WriteLine("        TD.year { ")
            sw.WriteLine("            " & convertFontToCSS(yearFont, yearColor))
            sw.WriteLine("            }")
            sw.WriteLine("        TD.bitrate { ")
            sw.WriteLine("            " & convertFontToCSS(bitrateFont, bitrateColor))
            sw.WriteLine("            }")
            sw.WriteLine("        TD.tracknum { ")
            sw.WriteLine("            " & convertFontToCSS(trackFont, trackColor))
            sw.WriteLine("            }")
            sw.WriteLine("        TD.size { ")
            sw.WriteLine("            " & convertFontToCSS(sizeFont, sizeColor))
            sw.WriteLine("            }")
            sw.WriteLine("        TD.rating { ")
            sw.WriteLine("            " & convertFontToCSS(ratingFont, ratingColor))
            sw.WriteLine("            }")
            sw.WriteLine("        TD.playcount { ")
            sw.WriteLine("            " & convertFontToCSS(playcountFont, playcountColor))
            sw.WriteLine("            }")
            sw.WriteLine("    </style>")
            sw.WriteLine("</head>")
            sw.WriteLine("<body bgcolor=""" & ColorTranslator.ToHtml(backgroundColor) & """>")
            sw.WriteLine("<table border=0 cellspacing=0 cellpadding=0>")
            sw.WriteLine("    <tr>")
            sw.WriteLine("        <td colspan=8 align=center class=title>" & title & "</td>")
            sw.WriteLine("    </tr>")
            sw.WriteLine("    <tr>")
            ' ToLongDateString follows the current culture, so the date's wording changes with the
            ' machine's regional settings.
            sw.WriteLine("        <td class=subtitle colspan=8 align=center>Listing Created: " & DateTime.Today.ToLongDateString & "</td>")
            sw.WriteLine("    </tr>")
            sw.WriteLine("    <tr><td>&nbsp;</td></tr>")
            sw.WriteLine("    <tr>")
            sw.WriteLine("        <td colspan=8>")
            sw.WriteLine("            <table border=0 cellspacing=0 cellpadding=0>")
            ' Counts are printed only for included grouping levels. The song count and the total
            ' size always appear, and the song count is the number of rows passed in.
            If includeGenre Then
                sw.WriteLine("                <tr>")
                sw.WriteLine("                    <td class=subtitle align=left>" & String.Format(textRes.GetString("TXT_ELEMENT_COUNT"), textRes.GetString("TXT_GENRE")) & " &nbsp;</td>")
                sw.WriteLine("                    <td class=subtitle align=left>" & numGenres.ToString & "</td>")
                sw.WriteLine("                </tr>")
            End If
            If includeArtist Then
                sw.WriteLine("                <tr>")
                sw.WriteLine("                    <td class=subtitle align=left>" & String.Format(textRes.GetString("TXT_ELEMENT_COUNT"), textRes.GetString("TXT_ARTIST")) & " &nbsp;</td>")
                sw.WriteLine("                    <td class=subtitle align=left>" & numArtists.ToString & "</td>")
                sw.WriteLine("                </tr>")
            End If
            If includeAlbum Then
                sw.WriteLine("                <tr>")
                sw.WriteLine("                    <td class=subtitle align=left>" & String.Format(textRes.GetString("TXT_ELEMENT_COUNT"), textRes.GetString("TXT_ALBUM")) & " &nbsp;</td>")
                sw.WriteLine("                    <td class=subtitle align=left>" & numAlbums.ToString & "</td>")
                sw.WriteLine("                </tr>")
            End If
            sw.WriteLine("                <tr>")
            sw.WriteLine("                    <td class=subtitle align=left>" & String.Format(textRes.GetString("TXT_ELEMENT_COUNT"), textRes.GetString("TXT_SONG")) & " &nbsp;</td>")
            sw.WriteLine("                    <td class=subtitle align=left>" & data.Length.ToString & "</td>")
            sw.WriteLine("                </tr>")
            sw.WriteLine("                <tr>")
            sw.WriteLine("                    <td class=subtitle align=left>" & textRes.GetString("TXT_TOTAL_SIZE") & " &nbsp;</td>")
            sw.WriteLine("                    <td class=subtitle align=left>" & totalSize.ToString("#,##0") & " KB</td>")
            sw.WriteLine("                </tr>")
            sw.WriteLine("            </table>")
            sw.WriteLine("        </td>")
            sw.WriteLine("    </tr>")
            sw.WriteLine("    <tr><td colspan=8><hr></tr></td>")

            ' The last* trackers hold the values behind the most recent headings. A genre change
            ' resets the artist and album trackers, so both headings are written again under the
            ' new genre even if the names repeat.
            Dim lastGenre As String = Nothing
            Dim lastArtist As String = Nothing
            Dim lastAlbum As String = Nothing

            For Each childSong In data
                Dim genre As String = childSong("genre").ToString
                Dim artist As String = childSong("artist").ToString
                Dim album As String = childSong("album").ToString

                Dim size As Double = Convert.ToDouble(childSong("size").ToString)
                size /= 1024

                ' The rating is divided by 20 and rounded by CInt, which rounds halves to the even
                ' number. So 60 gives 3 stars, 50 gives 2 (2.5 rounds down) and 70 gives 4 (3.5
                ' rounds up).
                Dim rating As Integer = CInt(Convert.ToInt32(childSong("rating")) / 20)

                If includeGenre Then
                    If genre <> lastGenre Then
                        lastGenre = genre
                        lastArtist = Nothing
                        lastAlbum = Nothing

                        sw.WriteLine("    <tr>")
                        sw.WriteLine("        <td class=genre colspan=8>" & FormatForHTML(genre) & "<br><hr></td>")
                        sw.WriteLine("    </tr>")
                    End If
                End If

                If includeArtist Then
                    ' With albums included, a change of album also repeats the artist line, so
                    ' each album appears under its own artist heading. Rows (Rock, X, A1) then
                    ' (Rock, X, A2) print Rock, X, A1, X, A2.
                    If artist <> lastArtist OrElse (includeAlbum AndAlso album <> lastAlbum) Then
                        lastArtist = artist

                        sw.WriteLine("    <tr>")
                        sw.WriteLine("        <td class=artist colspan=8>" & FormatForHTML(artist) & "</td>")
                        sw.WriteLine("    </tr>")
                    End If
                End If

                If includeAlbum Then
                    If album <> lastAlbum OrElse (includeArtist AndAlso artist <> lastArtist) Then
                        lastAlbum = album

                        sw.WriteLine("    <tr>")
                        sw.WriteLine("        <td class=album colspan=8>" & FormatForHTML(album) & "</td>")
                        sw.WriteLine("    </tr>")
                    End If
                End If

                ' give me songs
                If includeTrack OrElse includeTitle OrElse includeYear OrElse includeBitrate OrElse includeSize OrElse includeRating OrElse includePlaycount Then
                    ' A song row is written only when at least one per-song column is checked;
                    ' with only grouping columns checked, the page lists headings alone. The first
                    ' cell is a fixed-width indent under the headings.
                    sw.WriteLine("    <tr>")
                    sw.WriteLine("        <td width=20>&nbsp;</td>")
                    If includeTrack Then
                        ' The "00" format pads to two digits, so track 7 becomes "07". The year
                        ' format "#" prints nothing for 0, so a year of 0 leaves the cell empty.
                        sw.WriteLine("        <td class=tracknum>&nbsp;" & Convert.ToInt16(childSong("track")).ToString("00") & "</td>")
                    End If
                    If includeTitle Then
                        sw.WriteLine("        <td class=song>&nbsp;&nbsp;" & FormatForHTML(childSong("title").ToString) & "</td>")
                    End If
                    If includeYear Then
                        sw.WriteLine("        <td class=year>&nbsp;&nbsp;" & Convert.ToInt32(childSong("year")).ToString("#") & "</td>")
                    End If
                    If includeBitrate Then
                        sw.WriteLine("        <td class=bitrate>&nbsp;&nbsp;" & childSong("bitrate").ToString & " kbps</td>")
                    End If
                    If includeSize Then
                        ' Each song's size uses the same division by 1024 as the total, so
                        ' 4,194,304 becomes "4,096 KB".
                        sw.WriteLine("        <td class=size>&nbsp;&nbsp;" & size.ToString("#,###,##0") & " KB</td>")
                    End If
                    If includeRating Then
                        ' New String repeats "*" rating times, so a rating that rounds to 0 leaves
                        ' the cell empty.
                        sw.WriteLine("        <td class=rating>&nbsp;&nbsp;" & New String("*"c, rating) & "</td>")
                    End If
                    If includePlaycount Then
                        sw.WriteLine("        <td class=playcount>&nbsp;&nbsp;played: " & childSong("playcount").ToString & "</td>")
                    End If
                    sw.WriteLine("    </tr>")
                End If
            Next

            sw.WriteLine("</table>")
            sw.WriteLine("</body>")
            sw.WriteLine("</html>")
        Catch e2 As Exception
            If Not Preview Then
                Throw
            End If
            MessageBox.Show(e2.Message, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    ''' <summary>
    ''' Writes the collapsible tree page: the same style block and summary as the static page, a
    ''' small script, and the songs nested in tables tagged lvl=1 for genre, 2 for artist, 3 for
    ''' album and 4 for the song list. Each table stays open while its value repeats and closes when
    ''' that value or a higher one changes. The rows must therefore arrive sorted on the grouping
    ''' columns, as btnOK_Click's sort provides. The charset is always charSet, and errors are
    ''' rethrown.
    ''' </summary>
    Public Sub ExportDynamicHTML(ByVal sw As StreamWriter, ByVal data() As DataRow)
        Try
            Dim resultTable As DataTable
            Dim filteredArray() As DataRow
            Dim numAlbums As Integer = 0
            Dim numArtists As Integer = 0
            Dim numGenres As Integer = 0
            Dim totalSize As Double = 0
            Dim compareField As String = Nothing

            GetHTMLFontStyles()

            ' loop through data for summaries
            resultTable = Me.SongTable.Clone
            ' Summary counting works as in ExportStaticHTML: copies of the rows go into a clone of
            ' SongTable's schema, which is sorted on each column and counted by change.
            For Each row As DataRow In data
                resultTable.Rows.Add(row.ItemArray)
            Next

            filteredArray = resultTable.Select("", "album")
            For Each row As DataRow In filteredArray
                If row("album").ToString <> compareField Then
                    compareField = row("album").ToString
                    numAlbums += 1
                End If
                totalSize += Convert.ToDouble(row("size"))
            Next

            totalSize /= 1024

            filteredArray = resultTable.Select("", "artist")
            compareField = Nothing
            For Each row As DataRow In filteredArray
                If row("artist").ToString <> compareField Then
                    compareField = row("artist").ToString
                    numArtists += 1
                End If
            Next

            filteredArray = resultTable.Select("", "genre")
            compareField = Nothing
            For Each row As DataRow In filteredArray
                If row("genre").ToString <> compareField Then
                    compareField = row("genre").ToString
                    numGenres += 1
                End If
            Next

            sw.WriteLine("<html>")
            sw.WriteLine("<head>")
            sw.WriteLine("<META http-equiv=""Content-type"" content=""text/html; charset=" & charSet & """>")
            sw.WriteLine("    <title>" & title & "</title>")
            sw.WriteLine("    <style type=""text/css"">")
            sw.WriteLine("        TD.subtitle { ")
            sw.WriteLine("            " & convertFontToCSS(subtitleFont, subtitleColor))
            sw.WriteLine("            }")
            sw.WriteLine("        TD.genre {")
            sw.WriteLine("            " & convertFontToCSS(genreFont, genreColor))
            sw.WriteLine("            }")
            sw.WriteLine("        TD.artist { ")
            sw.WriteLine("            " & convertFontToCSS(artistFont, artistColor))
            sw.WriteLine("            }")
            sw.WriteLine("        TD.album {")
            sw.WriteLine("            " & convertFontToCSS(albumFont, albumColor))
            sw.WriteLine("            }")
            sw.WriteLine("        TD.song {")
            sw.WriteLine("            " & convertFontToCSS(songFont, songColor))
            sw.WriteLine("            }")
            sw.WriteLine("        TD.title {")
            sw.WriteLine("            " & convertFontToCSS(titleFont, titleColor))
            sw.WriteLine("            }")
            sw.WriteLine("        TD.year { ")
            sw.WriteLine("            " & convertFontToCSS(yearFont, yearColor))
            sw.WriteLine("            }")
            sw.WriteLine("        TD.bitrate { ")
            sw.WriteLine("            " & convertFontToCSS(bitrateFont, bitrateColor))
            sw.WriteLine("            }")
            sw.WriteLine("        TD.tracknum { ")
            sw.WriteLine("            " & convertFontToCSS(trackFont, trackColor))
            sw.WriteLine("            }")
            sw.WriteLine("        TD.size { ")
            sw.WriteLine("            " & convertFontToCSS(sizeFont, sizeColor))
            sw.WriteLine("            }")
            sw.WriteLine("        TD.rating { ")
            sw.WriteLine("            " & convertFontToCSS(ratingFont, ratingColor))
            sw.WriteLine("            }")
            sw.WriteLine("        TD.playcount { ")
            sw.WriteLine("            " & convertFontToCSS(playcountFont, playcountColor))
            sw.WriteLine("            }")
            sw.WriteLine("    </style>")

            ' add script
            sw.WriteLine("<SCRIPT>")
            ' fnGetTags runs for any click inside the lvl=0 table. The clicked element's own lvl
            ' names its level, and the function toggles the nested tables one level down; clicking
            ' a genre cell (lvl 1) shows or hides its artist tables (lvl 2). If no nested table
            ' has that level, it tries deeper ones up to 4, which covers skipped levels such as
            ' albums directly under genres. A click on an element without lvl gives NaN, so
            ' nothing changes.
            sw.WriteLine("function fnGetTags(evt){")
            sw.WriteLine("    var oWorkItem=evt.target || evt.srcElement;")
            sw.WriteLine("    var aReturn=oWorkItem.getElementsByTagName(""table"");")
            sw.WriteLine(vbTab & "  var thisLvl = oWorkItem.getAttribute(""lvl"");")
            sw.WriteLine(vbTab & "  var nextLvl = parseInt(thisLvl) + 1;")
            sw.WriteLine("    var foundLevel = false;")
            sw.WriteLine("    for (var nl = nextLvl; nl < 5; nl++) ")
            sw.WriteLine("    {")
            sw.WriteLine(vbTab & "      for (var i =0;i<aReturn.length;i++) ")
            sw.WriteLine(vbTab & "      {")
            sw.WriteLine("            if (aReturn[i].getAttribute(""lvl"") == nl)")
            sw.WriteLine("            {")
            sw.WriteLine("                aReturn[i].style.display == 'none' ? aReturn[i].style.display = 'block': aReturn[i].style.display = 'none';")
            sw.WriteLine("                foundLevel = true;")
            sw.WriteLine("            }")
            sw.WriteLine("        }")
            sw.WriteLine("        if (foundLevel) break;")
            sw.WriteLine("    }")
            sw.WriteLine("}")
            ' expandAll shows every table on the page, header tables included. contractAll hides
            ' every table whose lvl is above 1, leaving genre tables and untagged tables as they
            ' are.
            sw.WriteLine("function expandAll()")
            sw.WriteLine("{")
            sw.WriteLine("    var aReturn=document.getElementsByTagName(""table"");")
            sw.WriteLine("    for (var i =0;i<aReturn.length;i++) ")
            sw.WriteLine("    {")
            sw.WriteLine("        aReturn[i].style.display = 'block';")
            sw.WriteLine("    }")
            sw.WriteLine("}")
            sw.WriteLine("function contractAll() ")
            sw.WriteLine("{")
            sw.WriteLine("    var aReturn=document.getElementsByTagName(""table"");")
            sw.WriteLine("    for (var i =0;i<aReturn.length;i++) ")
            sw.WriteLine("    {")
            sw.WriteLine("        if (aReturn[i].getAttribute(""lvl"") > 1)")
            sw.WriteLine("            aReturn[i].style.display = 'none';")
            sw.WriteLine("    }")
            sw.WriteLine("}")
            sw.WriteLine("</SCRIPT>")
            sw.WriteLine("</head>")
            sw.WriteLine("<body bgcolor=""" & ColorTranslator.ToHtml(backgroundColor) & """>")
            sw.WriteLine("<table border=0 cellspacing=0 cellpadding=0>")
            sw.WriteLine("    <tr>")
            sw.WriteLine("        <td align=center class=title>" & title & "</td>")
            sw.WriteLine("    </tr>")
            sw.WriteLine("    <tr>")
            sw.WriteLine("        <td class=subtitle align=center>" & textRes.GetString("TXT_LISTING_CREATED") & " " & DateTime.Today.ToLongDateString & "</td>")
            sw.WriteLine("    </tr>")
            sw.WriteLine("    <tr><td>&nbsp;</td></tr>")
            sw.WriteLine("    <tr>")
            sw.WriteLine("        <td colspan=8>")
            sw.WriteLine("            <table border=0 cellspacing=0 cellpadding=0>")

            If includeGenre Then
                sw.WriteLine("                <tr>")
                sw.WriteLine("                    <td class=subtitle align=left>" & String.Format(textRes.GetString("TXT_ELEMENT_COUNT"), textRes.GetString("TXT_GENRE")) & " &nbsp;</td>")
                sw.WriteLine("                    <td class=subtitle align=left>" & numGenres.ToString & "</td>")
                sw.WriteLine("                </tr>")
            End If
            If includeArtist Then
                sw.WriteLine("                <tr>")
                sw.WriteLine("                    <td class=subtitle align=left>" & String.Format(textRes.GetString("TXT_ELEMENT_COUNT"), textRes.GetString("TXT_ARTIST")) & " &nbsp;</td>")
                sw.WriteLine("                    <td class=subtitle align=left>" & numArtists.ToString & "</td>")
                sw.WriteLine("                </tr>")
            End If
            If includeAlbum Then
                sw.WriteLine("                <tr>")
                sw.WriteLine("                    <td class=subtitle align=left>" & String.Format(textRes.GetString("TXT_ELEMENT_COUNT"), textRes.GetString("TXT_ALBUM")) & " &nbsp;</td>")
                sw.WriteLine("                    <td class=subtitle align=left>" & numAlbums.ToString & "</td>")
                sw.WriteLine("                </tr>")
            End If
            sw.WriteLine("                <tr>")
            sw.WriteLine("                    <td class=subtitle align=left>" & String.Format(textRes.GetString("TXT_ELEMENT_COUNT"), textRes.GetString("TXT_SONG")) & " &nbsp;</td>")
            sw.WriteLine("                    <td class=subtitle align=left>" & data.Length.ToString & "</td>")
            sw.WriteLine("                </tr>")
            sw.WriteLine("                <tr>")
            sw.WriteLine("                    <td class=subtitle align=left>" & String.Format(textRes.GetString("TXT_TOTAL_SIZE")) & " &nbsp;</td>")
            sw.WriteLine("                    <td class=subtitle align=left>" & totalSize.ToString("#,##0") & " KB</td>")
            sw.WriteLine("                </tr>")
            sw.WriteLine("            </table>")
            sw.WriteLine("        </td>")
            sw.WriteLine("    </tr>")
            sw.WriteLine("    <tr><td><hr></tr></td>")
            sw.WriteLine("    <tr>")
            sw.WriteLine("        <td colspan=8 class=subtitle>")
            sw.WriteLine("            <div style=""font-size: xx-small;"">")
            sw.WriteLine("                <a id=expand href=""javascript:expandAll()"">" & textRes.GetString("TXT_EXPAND_ALL") & "</a><br>")
            sw.WriteLine("                <a id=contract href=""javascript:contractAll()"">" & textRes.GetString("TXT_CONTRACT_ALL") & "</a>")
            sw.WriteLine("            </div>")
            sw.WriteLine("        </td>")
            sw.WriteLine("    </tr>")
            sw.WriteLine("    <tr><td><hr></tr></td>")
            sw.WriteLine("</table>")
            ' The lvl=0 wrapper carries the only onclick handler. Clicks on any heading inside it
            ' reach fnGetTags by event bubbling.
            sw.WriteLine("<table lvl=0 border=0 cellspacing=0 cellpadding=0 onclick=""fnGetTags(event)"">")
            sw.WriteLine("<tr>")
            sw.WriteLine("<td>")

            Dim lastGenre As String = Nothing
            Dim lastArtist As String = Nothing
            Dim lastAlbum As String = Nothing

            ' Only the highest included grouping level starts visible, and every deeper table
            ' starts hidden until a click shows it. With genre excluded, the artist tables start
            ' visible; with genre and artist excluded, the album tables do.
            Dim genreDisplay As String = "display: none; cursor: default;"
            Dim artistDisplay As String = "display: none; cursor: default;"
            Dim albumDisplay As String = "display: none; cursor: default;"
            Dim songDisplay As String = "display: none; cursor: default;"

            If includeGenre Then
                genreDisplay = "display: block; cursor: default;"
            ElseIf includeArtist Then
                artistDisplay = "display: block; cursor: default;"
            ElseIf includeAlbum Then
                albumDisplay = "display: block; cursor: default;"
            Else
                songDisplay = "display: block; cursor: default;"
            End If

            For Each childSong In data
                Dim genre As String = childSong("genre").ToString
                Dim artist As String = childSong("artist").ToString
                Dim album As String = childSong("album").ToString
                Dim rating As Integer = CInt(Convert.ToInt32(childSong("rating")) / 20)
                Dim size As Double = Convert.ToDouble(childSong("size").ToString)
                size /= 1024


                ' Before a new genre table opens, any album and artist tables left open by the
                ' previous genre are closed, innermost first, and then the previous genre's table.
                ' The Nothing checks skip this on the first row, when nothing is open yet.
                If includeGenre Then
                    If genre <> lastGenre Then
                        If includeAlbum AndAlso Not lastAlbum Is Nothing Then
                            sw.WriteLine("                                    </table>")
                            sw.WriteLine("                                </td>")
                            sw.WriteLine("                            </tr>")
                            sw.WriteLine("                        </table>")
                        End If
                        If includeArtist AndAlso Not lastArtist Is Nothing Then
                            sw.WriteLine("                    </td>")
                            sw.WriteLine("                </tr>")
                            sw.WriteLine("            </table>")
                        End If
                        If Not lastGenre Is Nothing Then
                            sw.WriteLine("        </td>")
                            sw.WriteLine("    </tr>")
                            sw.WriteLine("</table>")
                        End If

                        ' The genre cell is left open, so the artist, album and song tables that
                        ' follow are nested inside it. That nesting is what lets fnGetTags find
                        ' them from a click on the genre.
                        sw.WriteLine("<table lvl=1 style=""" & genreDisplay & """ border=0 cellspacing=0 cellpadding=0>")
                        sw.WriteLine("    <tr>")
                        sw.WriteLine("        <td>&nbsp;&nbsp;&nbsp;&nbsp;</td>")
                        sw.WriteLine("        <td class=genre lvl=1 style=""cursor:hand"">")
                        sw.WriteLine("            " & FormatForHTML(genre))
                        lastGenre = genre
                        lastArtist = Nothing
                        lastAlbum = Nothing
                    End If
                End If

                If includeArtist Then
                    ' Unlike the static page, a new artist table opens only when the artist
                    ' changes, and a new album by the same artist becomes another lvl=3 table
                    ' inside the same artist cell.
                    If artist <> lastArtist Then
                        If includeAlbum AndAlso Not lastAlbum Is Nothing Then
                            sw.WriteLine("                                    </table>")
                            sw.WriteLine("                                </td>")
                            sw.WriteLine("                            </tr>")
                            sw.WriteLine("                        </table>")
                        End If
                        If Not lastArtist Is Nothing Then
                            sw.WriteLine("                    </td>")
                            sw.WriteLine("                </tr>")
                            sw.WriteLine("            </table>")
                        End If
                        sw.WriteLine("            <table lvl=2 style=""" & artistDisplay & """ border=0 cellspacing=0 cellpadding=0>")
                        sw.WriteLine("                <tr>")
                        sw.WriteLine("                    <td>&nbsp;&nbsp;&nbsp;&nbsp;</td>")
                        sw.WriteLine("                    <td class=artist lvl=2 style=""cursor:hand"">")
                        sw.WriteLine("                        " & FormatForHTML(artist))
                        lastArtist = artist
                        lastAlbum = Nothing
                    End If
                End If

                If includeAlbum Then
                    If album <> lastAlbum Then
                        If Not lastAlbum Is Nothing Then
                            sw.WriteLine("                                    </table>")
                            sw.WriteLine("                                </td>")
                            sw.WriteLine("                            </tr>")
                            sw.WriteLine("                        </table>")
                        End If
                        ' Each album table opens its lvl=4 song table at once and leaves both
                        ' open. The four closing lines used above close the song table, cell, row
                        ' and album table in reverse order.
                        sw.WriteLine("                        <table lvl=3 style=""" & albumDisplay & """ border=0 cellspacing=0 cellpadding=0>")
                        sw.WriteLine("                            <tr>")
                        sw.WriteLine("                                <td>&nbsp;&nbsp;&nbsp;&nbsp;</td>")
                        sw.WriteLine("                                <td class=album lvl=3 style=""cursor:hand"">")
                        sw.WriteLine("                                    " & FormatForHTML(album))
                        sw.WriteLine("                                    <table lvl=4 style=""" & songDisplay & """ border=0 cellspacing=0 cellpadding=0>")
                        lastAlbum = album
                    End If
                End If

                ' started with song code
                If includeTrack OrElse includeTitle OrElse includeYear OrElse includeBitrate OrElse includeSize OrElse includeRating OrElse includePlaycount Then
                    ' Song rows go straight into the open lvl=4 table. Their cells carry lvl=4,
                    ' which has no next level, so clicking a song toggles nothing.
                    sw.WriteLine("                                        <tr>")
                    sw.WriteLine("                                            <td>&nbsp;&nbsp;&nbsp;&nbsp;</td>")

                    If includeTrack Then
                        sw.WriteLine("                                            <td class=tracknum lvl=4>")
                        sw.WriteLine("                                                " & Convert.ToInt16(childSong("track")).ToString("00"))
                        sw.WriteLine("                                            </td>")
                    End If

                    If includeTitle Then
                        sw.WriteLine("                                            <td class=song lvl=4>")
                        sw.WriteLine("                                                &nbsp;&nbsp;" & FormatForHTML(childSong("title").ToString))
                        sw.WriteLine("                                            </td>")
                    End If

                    If includeYear Then
                        sw.WriteLine("                                            <td class=year lvl=4>")
                        sw.WriteLine("                                                &nbsp;&nbsp;" & Convert.ToInt32(childSong("year")).ToString("#"))
                        sw.WriteLine("                                            </td>")
                    End If

                    If includeBitrate Then
                        sw.WriteLine("                                            <td class=bitrate lvl=4>")
                        sw.WriteLine("                                                &nbsp;&nbsp;" & childSong("bitrate").ToString & " kbps")
                        sw.WriteLine("                                            </td>")
                    End If

                    If includeSize Then
                        sw.WriteLine("                                            <td class=size lvl=4>")
                        sw.WriteLine("                                                &nbsp;&nbsp;" & size.ToString("#,###,##0") & " KB")
                        sw.WriteLine("                                            </td>")
                    End If

                    If includeRating Then
                        sw.WriteLine("                                            <td class=rating lvl=4>")
                        sw.WriteLine("                                                &nbsp;&nbsp;" & New String("*"c, rating))
                        sw.WriteLine("                                            </td>")
                    End If

                    If includePlaycount Then
                        sw.WriteLine("                                            <td class=playcount lvl=4>")
                        sw.WriteLine("                                                &nbsp;&nbsp;played: " & childSong("playcount").ToString)
                        sw.WriteLine("                                            </td>")
                    End If

                    sw.WriteLine("                                        </tr>")
                End If
            Next

            ' Closes the outer cell, row and lvl=0 table that were opened before the loop.
            sw.WriteLine("</td>")
            sw.WriteLine("</tr>")
            sw.WriteLine("</table>")
        Catch e2 As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Writes an indented plain-text listing from drArray through the shared writer. The listing
    ''' has a banner per genre, artist and album on their own lines, then one line per song with the
    ''' checked columns separated by two spaces. Headings change by the same rules as on the static
    ''' HTML page, including repeating the artist above each new album.
    ''' </summary>
    Private Sub ExportText()
        Try
            ' write the header
            sw.WriteLine(textRes.GetString("TXT_MUSIC_LISTING"))
            sw.WriteLine(textRes.GetString("TXT_LISTING_CREATED") & " " & DateTime.Today.ToLongDateString)
            ' The song count here is SongTable's row count, while both HTML pages count the rows
            ' passed to them.
            sw.WriteLine(String.Format(textRes.GetString("TXT_ELEMENT_COUNT"), textRes.GetString("TXT_SONG")) & " " & Me.SongTable.Rows.Count.ToString)


            Dim lastGenre As String = Nothing
            Dim lastArtist As String = Nothing
            Dim lastAlbum As String = Nothing

            For Each childSong In drArray
                Dim genre As String = childSong("genre").ToString
                Dim artist As String = childSong("artist").ToString
                Dim album As String = childSong("album").ToString
                Dim size As Double = Convert.ToDouble(childSong("size").ToString)
                size /= 1024

                Dim rating As Integer = CInt(Convert.ToInt32(childSong("rating")) / 20)

                If includeGenre Then
                    If genre <> lastGenre Then
                        lastGenre = genre
                        lastArtist = Nothing
                        lastAlbum = Nothing
                        sw.WriteLine("")
                        ' The asterisk rule is the genre's length plus 7, so "Jazz" gives a line
                        ' of 11 asterisks above and below the label line.
                        sw.WriteLine(New String("*"c, genre.Length + 7))
                        sw.WriteLine(textRes.GetString("TXT_GENRE") & ": " & genre)
                        sw.WriteLine(New String("*"c, genre.Length + 7))
                    End If
                End If

                If includeArtist Then
                    If artist <> lastArtist OrElse (includeAlbum AndAlso album <> lastAlbum) Then
                        lastArtist = artist
                        sw.WriteLine()
                        sw.WriteLine(artist)
                    End If
                End If

                If includeAlbum Then
                    If album <> lastAlbum OrElse (includeArtist AndAlso artist <> lastArtist) Then
                        lastAlbum = album
                        sw.WriteLine(album)
                    End If
                End If

                If includeTrack OrElse includeTitle OrElse includeYear OrElse includeBitrate OrElse includeSize OrElse includeRating OrElse includePlaycount Then
                    sw.Write("    ")
                    If includeTrack Then
                        sw.Write(Convert.ToInt16(childSong("track")).ToString("00") & "  ")
                    End If

                    If includeTitle Then
                        sw.Write(childSong("title").ToString & "  ")
                    End If

                    If includeYear Then
                        ' The year is written as stored, so a year of 0 prints "0", whereas the
                        ' "#" format used in the HTML and CSV exports prints nothing.
                        sw.Write(childSong("year").ToString & "  ")
                    End If

                    If includeBitrate Then
                        sw.Write(childSong("bitrate").ToString & " kbps  ")
                    End If

                    If includeSize Then
                        sw.Write(size.ToString("#,###,##0") & " KB  ")
                    End If

                    If includeRating Then
                        sw.Write(New String("*"c, rating) & "  ")
                    End If

                    If includePlaycount Then
                        ' Unlike both HTML pages, this played label comes from the resources.
                        sw.Write(textRes.GetString("TXT_PLAYED") & ": " & childSong("playcount").ToString & "  ")
                    End If

                    sw.WriteLine()
                End If
            Next

        Catch e2 As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Writes a header row, then one comma-separated line per song from drArray with only the
    ''' checked columns. Text fields are quoted, and any double quote inside them becomes an
    ''' apostrophe so the quoting stays intact.
    ''' </summary>
    Private Sub ExportCSV()
        Try
            Dim sb As New StringBuilder
            Dim size As Double
            Dim rating As Integer

            ' put the headers in
            If includeGenre Then
                ' Each field is appended with a leading comma, and the first character is cut off
                ' when the line is written. So a builder holding ,"A","B" produces the line
                ' "A","B".
                sb.Append(",""" & textRes.GetString("TXT_GENRE") & """")
            End If
            If includeArtist Then
                sb.Append(",""" & textRes.GetString("TXT_ARTIST") & """")
            End If
            If includeAlbum Then
                sb.Append(",""" & textRes.GetString("TXT_ALBUM") & """")
            End If
            If includeTrack Then
                sb.Append(",""" & textRes.GetString("TXT_TRACK") & """")
            End If
            If includeTitle Then
                sb.Append(",""" & textRes.GetString("TXT_TITLE") & """")
            End If
            If includeYear Then
                sb.Append(",""" & textRes.GetString("TXT_YEAR") & """")
            End If
            If includeBitrate Then
                sb.Append(",""" & textRes.GetString("TXT_BITRATE") & " (kbps)""")
            End If
            If includeSize Then
                sb.Append(",""" & textRes.GetString("TXT_SIZE") & " (KB)""")
            End If
            If includeRating Then
                sb.Append(",""" & textRes.GetString("TXT_RATING") & """")
            End If
            If includePlaycount Then
                sb.Append(",""" & textRes.GetString("TXT_PLAYCOUNT") & """")
            End If
            ' At least one include flag must be set, which btnOK_Click guarantees; with none, the
            ' builder is empty and Substring(1) throws.
            sw.WriteLine(sb.ToString.Substring(1))

            ' now loop through the table and output only distinct records
            Dim compString As String = ""
            For Each childSong In drArray
                size = Convert.ToDouble(childSong("size").ToString)
                size /= 1024
                rating = CInt(Convert.ToInt32(childSong("rating")) / 20)

                ' make CSV line from scratch
                sb = New StringBuilder
                If includeGenre Then
                    sb.Append(",""" & childSong("genre").ToString.Replace("""", "'") & """")
                End If
                If includeArtist Then
                    sb.Append(",""" & childSong("artist").ToString.Replace("""", "'") & """")
                End If
                If includeAlbum Then
                    sb.Append(",""" & childSong("album").ToString.Replace("""", "'") & """")
                End If
                If includeTrack Then
                    ' The track uses "#" without quotes, so track 0 leaves an empty field. The
                    ' year also uses "#" but is quoted, so a year of 0 becomes an empty quoted
                    ' field.
                    sb.Append("," & Convert.ToInt16(childSong("track")).ToString("#"))
                End If
                If includeTitle Then
                    sb.Append(",""" & childSong("title").ToString.Replace("""", "'") & """")
                End If
                If includeYear Then
                    sb.Append(",""" & Convert.ToInt32(childSong("year")).ToString("#") & """")
                End If
                If includeBitrate Then
                    sb.Append(",""" & childSong("bitrate").ToString & """")
                End If
                If includeSize Then
                    sb.Append(",""" & size.ToString("#,###,##0") & """")
                End If
                If includeRating Then
                    sb.Append(",""" & New String("*"c, rating) & """")
                End If
                If includePlaycount Then
                    sb.Append(",""" & childSong("playcount").ToString & """")
                End If
                ' A line is skipped when it equals the line built for the previous song. drArray
                ' is sorted on exactly the checked columns, so rows with equal values there sit
                ' next to each other. With only genre and artist checked, each genre and artist
                ' pair is written once.
                If sb.ToString <> compString Then
                    sw.WriteLine(sb.ToString.Substring(1))
                End If
                ' compString is updated on every row, written or not, so a run of equal lines of
                ' any length collapses to one.
                compString = sb.ToString
            Next

        Catch e2 As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Loads the title, the background and the per-element colours and fonts from the Export
    ''' Listing settings into the style fields. Each read passes the field's current value as its
    ''' default, so a key never stored keeps the initialiser value or the value from the previous
    ''' call. A malformed number, a bad Base64 string or a font stream naming another type throws
    ''' out of this method into the calling export.
    ''' </summary>
    Private Sub GetHTMLFontStyles()
        Dim mySettings As New SettingsDB
        Dim settingText As String

        ' The fallback title is a fixed literal rather than a resource string, so it is not
        ' localised.
        title = mySettings.GetSetting("Export Listing", "ListingTitle", "iPod Music Listing")
        ' Colours are stored as the signed ARGB integer from ToArgb, so opaque white is "-1".
        ' FromArgb rebuilds the colour but not as a named colour, so ColorTranslator.ToHtml later
        ' writes it as "#FFFFFF".
        backgroundColor = Color.FromArgb(Convert.ToInt32(mySettings.GetSetting("Export Listing", "ListingBackground", backgroundColor.ToArgb.ToString)))

        titleColor = Color.FromArgb(Convert.ToInt32(mySettings.GetSetting("Export Listing", "ListingTitleColor", titleColor.ToArgb.ToString)))
        subtitleColor = Color.FromArgb(Convert.ToInt32(mySettings.GetSetting("Export Listing", "ListingSubtitleColor", subtitleColor.ToArgb.ToString)))
        genreColor = Color.FromArgb(Convert.ToInt32(mySettings.GetSetting("Export Listing", "ListingGenreColor", genreColor.ToArgb.ToString)))
        artistColor = Color.FromArgb(Convert.ToInt32(mySettings.GetSetting("Export Listing", "ListingArtistColor", artistColor.ToArgb.ToString)))
        albumColor = Color.FromArgb(Convert.ToInt32(mySettings.GetSetting("Export Listing", "ListingAlbumColor", albumColor.ToArgb.ToString)))
        songColor = Color.FromArgb(Convert.ToInt32(mySettings.GetSetting("Export Listing", "ListingSongColor", songColor.ToArgb.ToString)))
        yearColor = Color.FromArgb(Convert.ToInt32(mySettings.GetSetting("Export Listing", "ListingYearColor", yearColor.ToArgb.ToString)))
        bitrateColor = Color.FromArgb(Convert.ToInt32(mySettings.GetSetting("Export Listing", "ListingBitrateColor", bitrateColor.ToArgb.ToString)))
        trackColor = Color.FromArgb(Convert.ToInt32(mySettings.GetSetting("Export Listing", "ListingTrackColor", trackColor.ToArgb.ToString)))
        sizeColor = Color.FromArgb(Convert.ToInt32(mySettings.GetSetting("Export Listing", "ListingSizeColor", sizeColor.ToArgb.ToString)))
        ratingColor = Color.FromArgb(Convert.ToInt32(mySettings.GetSetting("Export Listing", "ListingRatingColor", ratingColor.ToArgb.ToString)))
        playcountColor = Color.FromArgb(Convert.ToInt32(mySettings.GetSetting("Export Listing", "ListingPlaycountColor", playcountColor.ToArgb.ToString)))

        Dim myBinaryFormatter As New BinaryFormatter
        ' only font data may be read back from the settings
        myBinaryFormatter.Binder = New FontBinder

        ' Each font is stored as the Base64 text of a binary-serialized Font, and an empty setting
        ' keeps the current font. One formatter and its binder are reused for all twelve fonts.
        settingText = mySettings.GetSetting("Export Listing", "ListingTitleFont", "")
        If settingText.Length > 0 Then
            titleFont = CType(myBinaryFormatter.Deserialize(New MemoryStream(Convert.FromBase64String(settingText))), Font)
        End If

        settingText = mySettings.GetSetting("Export Listing", "ListingSubtitleFont", "")
        If settingText.Length > 0 Then
            subtitleFont = CType(myBinaryFormatter.Deserialize(New MemoryStream(Convert.FromBase64String(settingText))), Font)
        End If

        settingText = mySettings.GetSetting("Export Listing", "ListingGenreFont", "")
        If settingText.Length > 0 Then
            genreFont = CType(myBinaryFormatter.Deserialize(New MemoryStream(Convert.FromBase64String(settingText))), Font)
        End If

        settingText = mySettings.GetSetting("Export Listing", "ListingArtistFont", "")
        If settingText.Length > 0 Then
            artistFont = CType(myBinaryFormatter.Deserialize(New MemoryStream(Convert.FromBase64String(settingText))), Font)
        End If

        settingText = mySettings.GetSetting("Export Listing", "ListingAlbumFont", "")
        If settingText.Length > 0 Then
            albumFont = CType(myBinaryFormatter.Deserialize(New MemoryStream(Convert.FromBase64String(settingText))), Font)
        End If

        settingText = mySettings.GetSetting("Export Listing", "ListingSongFont", "")
        If settingText.Length > 0 Then
            songFont = CType(myBinaryFormatter.Deserialize(New MemoryStream(Convert.FromBase64String(settingText))), Font)
        End If

        settingText = mySettings.GetSetting("Export Listing", "ListingYearFont", "")
        If settingText.Length > 0 Then
            yearFont = CType(myBinaryFormatter.Deserialize(New MemoryStream(Convert.FromBase64String(settingText))), Font)
        End If

        settingText = mySettings.GetSetting("Export Listing", "ListingBitrateFont", "")
        If settingText.Length > 0 Then
            bitrateFont = CType(myBinaryFormatter.Deserialize(New MemoryStream(Convert.FromBase64String(settingText))), Font)
        End If

        settingText = mySettings.GetSetting("Export Listing", "ListingTrackFont", "")
        If settingText.Length > 0 Then
            trackFont = CType(myBinaryFormatter.Deserialize(New MemoryStream(Convert.FromBase64String(settingText))), Font)
        End If

        settingText = mySettings.GetSetting("Export Listing", "ListingSizeFont", "")
        If settingText.Length > 0 Then
            sizeFont = CType(myBinaryFormatter.Deserialize(New MemoryStream(Convert.FromBase64String(settingText))), Font)
        End If

        settingText = mySettings.GetSetting("Export Listing", "ListingRatingFont", "")
        If settingText.Length > 0 Then
            ratingFont = CType(myBinaryFormatter.Deserialize(New MemoryStream(Convert.FromBase64String(settingText))), Font)
        End If

        settingText = mySettings.GetSetting("Export Listing", "ListingPlaycountFont", "")
        If settingText.Length > 0 Then
            playcountFont = CType(myBinaryFormatter.Deserialize(New MemoryStream(Convert.FromBase64String(settingText))), Font)
        End If
    End Sub

    ''' <summary>
    ''' Maps each type name in the serialized stream to a type. Only the full names of Font,
    ''' FontStyle and GraphicsUnit are resolved, from the assembly that defines Font, and the
    ''' assembly name in the stream is ignored. Any other name throws a SerializationException
    ''' carrying that name, which ends the Deserialize call.
    ''' </summary>
    Private Class FontBinder
        Inherits SerializationBinder

        Public Overrides Function BindToType(ByVal assemblyName As String, ByVal typeName As String) As Type
            If typeName = GetType(Font).FullName OrElse typeName = GetType(FontStyle).FullName OrElse typeName = GetType(GraphicsUnit).FullName Then
                Return GetType(Font).Assembly.GetType(typeName)
            End If
            Throw New SerializationException(typeName)
        End Function
    End Class

    ''' <summary>
    ''' Builds one CSS declaration line from a font and a colour. It writes the weight, an optional
    ''' italic, the size in points and the family name as the font shorthand, then the colour, then
    ''' text-decoration only when underline or strikeout is set. A 10-point bold underlined family X
    ''' in navy rebuilt by FromArgb gives "font : bold 10pt X; color : #000080; text-decoration :
    ''' underline ; ".
    ''' </summary>
    Private Function convertFontToCSS(ByVal f As Font, ByVal c As Color) As String
        Dim fCSS As New StringBuilder

        fCSS.Append("font : ")
        If f.Bold Then
            fCSS.Append("bold ")
        Else
            fCSS.Append("normal ")
        End If

        If f.Italic Then
            fCSS.Append("italic ")
        End If

        ' SizeInPoints converts from the font's own GraphicsUnit, so the CSS size matches the font
        ' whatever unit it was created in.
        fCSS.Append(f.SizeInPoints.ToString & "pt ")
        fCSS.Append(f.FontFamily.Name & "; ")
        fCSS.Append("color : " & ColorTranslator.ToHtml(c) & "; ")

        If f.Underline OrElse f.Strikeout Then
            fCSS.Append("text-decoration : ")
            If f.Underline Then
                fCSS.Append("underline ")
            End If
            If f.Strikeout Then
                fCSS.Append("line-through ")
            End If
            fCSS.Append("; ")
        End If

        Return fCSS.ToString
    End Function

    ''' <summary>
    ''' Escapes text for an HTML cell, and turns an empty string into &amp;nbsp; so a blank cell
    ''' still has content. For example, A &amp; B &lt;Live&gt; becomes A &amp;amp; B
    ''' &amp;lt;Live&amp;gt;.
    ''' </summary>
    Private Function FormatForHTML(ByVal TextToFormat As String) As String
        Dim convertedText As String = TextToFormat
        If TextToFormat.Length > 0 Then
            ' "&" must be replaced first, or the "&" of the entities added below would be escaped
            ' again and "<" would become "&amp;lt;".
            convertedText = convertedText.Replace("&", "&amp;")
            convertedText = convertedText.Replace("""", "&quot;")
            convertedText = convertedText.Replace("<", "&lt;")
            convertedText = convertedText.Replace(">", "&gt;")
        Else
            convertedText = "&nbsp;"
        End If

        Return convertedText
    End Function

    ''' <summary>
    ''' Writes the dialog state back under the keys AfterInitialize reads, using the fixed item
    ''' indexes 0 to 9 for the columns. Boolean.ToString writes True or False, which
    ''' Convert.ToBoolean reads back. The destination is saved trimmed and includes its file name.
    ''' </summary>
    Private Sub SaveSettings()
        Dim mySettings As New SettingsDB

        mySettings.SetSetting("Export Listing", "ListingIncludeGenre", clbElements.GetItemChecked(0).ToString)
        mySettings.SetSetting("Export Listing", "ListingIncludeArtist", clbElements.GetItemChecked(1).ToString)
        mySettings.SetSetting("Export Listing", "ListingIncludeAlbum", clbElements.GetItemChecked(2).ToString)
        mySettings.SetSetting("Export Listing", "ListingIncludeTrack", clbElements.GetItemChecked(3).ToString)
        mySettings.SetSetting("Export Listing", "ListingIncludeTitle", clbElements.GetItemChecked(4).ToString)
        mySettings.SetSetting("Export Listing", "ListingIncludeYear", clbElements.GetItemChecked(5).ToString)
        mySettings.SetSetting("Export Listing", "ListingIncludeBitrate", clbElements.GetItemChecked(6).ToString)
        mySettings.SetSetting("Export Listing", "ListingIncludeSize", clbElements.GetItemChecked(7).ToString)
        mySettings.SetSetting("Export Listing", "ListingIncludeRating", clbElements.GetItemChecked(8).ToString)
        mySettings.SetSetting("Export Listing", "ListingIncludePlaycount", clbElements.GetItemChecked(9).ToString)

        mySettings.SetSetting("Export Listing", "ListingDestinationPath", txtDestination.Text.Trim)

        ' All four format flags are stored, so the next AfterInitialize restores the button that
        ' was checked at this export.
        mySettings.SetSetting("Export Listing", "ListingFormatDynamic", radFormatHTMLTree.Checked.ToString)
        mySettings.SetSetting("Export Listing", "ListingFormatCSV", radFormatCSV.Checked.ToString)
        mySettings.SetSetting("Export Listing", "ListingFormatStatic", radFormatHTMLStatic.Checked.ToString)
        mySettings.SetSetting("Export Listing", "ListingFormatText", radFormatText.Checked.ToString)
    End Sub
End Class
