Imports Galsato.Mark.Springfield.Libraries.PluginLibrary
Imports System.IO
Imports System.Xml
Imports System.Net
Imports System.Windows.Forms.Application
Imports System.Text.RegularExpressions
Imports System.Text
Imports System.Resources
Public Class RSSNews
	Inherits Galsato.Mark.Springfield.Libraries.PluginLibrary.InternetPlugin

	Private textRes As ResourceManager = New ResourceManager("Galsato.Mark.Springfield.Plugins.RSSNewsPlugin.AppText", Reflection.Assembly.GetExecutingAssembly)
	Private dbFile As String
	Private ds As DataSet
	Private dbFileHistory As String
	Private dsHistory As DataSet

	Public Sub New()
		MyBase.New()

		'This call is required by the Windows Form Designer.
		InitializeComponent()

		'Add any initialization after the InitializeComponent() call
		Me.AfterInitialize()
	End Sub

	Private Sub AfterInitialize()
		'Create the data set that will be used to store the Apps information
		ds = New DataSet

		'Read in the database file
		dbFile = Me.DataPath & "\RSS News.xml"
		If File.Exists(dbFile) Then
			'Load the data store
			ds.ReadXml(dbFile, XmlReadMode.ReadSchema)
			Me.UpgradeData()
		Else
			'Create the table that will be used to store the Apps inside the data set
			Dim dt As New DataTable("v" & Me.ProductVersion.Replace(".", "_"))
			dt.Columns.Add(New DataColumn("id", Type.GetType("System.Int32")))
			dt.Columns.Add(New DataColumn("sync", Type.GetType("System.Boolean")))
			dt.Columns.Add(New DataColumn("description", Type.GetType("System.String")))
			dt.Columns.Add(New DataColumn("url", Type.GetType("System.String")))
			dt.Columns.Add(New DataColumn("getfullstory", Type.GetType("System.Boolean")))
			ds.Tables.Add(dt)
		End If

		dsHistory = New DataSet

		'Read in the database file
		dbFileHistory = Me.DataPath & "\RSS News History.xml"
		If File.Exists(dbFileHistory) Then
			'Load the data store
			dsHistory.ReadXml(dbFileHistory, XmlReadMode.ReadSchema)
			Me.UpgradeDataHistory()

			'Initialize the history table
			Dim dr As DataRow
			' Every history row starts a session unmarked. GetRSSFeed marks the ones still listed
			' in a feed, and Synchronize deletes whatever is still unmarked, so history only keeps
			' stories that are still in some feed.
			For Each dr In dsHistory.Tables(0).Rows
				dr("found") = False
			Next
		Else
			'Create the table that will be used to store the Apps inside the data set
			Dim dt As New DataTable("v" & Me.ProductVersion.Replace(".", "_"))
			dt.Columns.Add(New DataColumn("feedid", Type.GetType("System.Int32")))
			dt.Columns.Add(New DataColumn("pubdate", Type.GetType("System.DateTime")))
			dt.Columns.Add(New DataColumn("title", Type.GetType("System.String")))
			dt.Columns.Add(New DataColumn("found", Type.GetType("System.Boolean")))
			dsHistory.Tables.Add(dt)
		End If
	End Sub

	Private Sub UpgradeData()
		'Make sure the table is named correctly for the version of the DB file
		Dim tableName As String = "v" & Me.ProductVersion.Replace(".", "_")
		' The table name carries the product version, e.g. "1.2.3" becomes "v1_2_3". A file from
		' another version is renamed and saved at once.
		If ds.Tables(0).TableName <> tableName Then
			ds.Tables(0).TableName = tableName
			Me.Save()
		End If
	End Sub

	Private Sub UpgradeDataHistory()
		'Make sure the table is named correctly for the version of the DB file
		Dim tableName As String = "v" & Me.ProductVersion.Replace(".", "_")
		If dsHistory.Tables(0).TableName <> tableName Then
			dsHistory.Tables(0).TableName = tableName
			Me.SaveHistory()
		End If
	End Sub

	Private Sub Save()
		'Save the data
		ds.WriteXml(dbFile, XmlWriteMode.WriteSchema)
	End Sub

	Private Sub SaveHistory()
		'Save the data
		dsHistory.WriteXml(dbFileHistory, XmlWriteMode.WriteSchema)
	End Sub

	Private Sub RefreshData()
		Dim bolAlternate As Boolean = False

		'Clear the ListView
		lvwFeeds.Items.Clear()

		Dim dr As DataRow
		For Each dr In ds.Tables(0).Rows
			'Update the interface
			Dim li As New ListViewItem("")
			' Sub-item order follows the columns: checkbox, id, description, url, full story. The
			' handlers read the id from SubItems(1) and the URL from SubItems(3).
			li.SubItems.Add(dr("id"))
			li.SubItems.Add(dr("description").ToString)
			li.SubItems.Add(dr("url").ToString)
			li.SubItems.Add(dr("getfullstory"))
			' Checked is set before the item is added to the list, so building the list raises no
			' ItemCheck and no re-save.
			li.Checked = Convert.ToBoolean(dr("sync"))
			If bolAlternate Then
				li.BackColor = Color.FromArgb(237, 243, 254)
			Else
				li.BackColor = Color.White
			End If
			bolAlternate = Not bolAlternate
			li.UseItemStyleForSubItems = True
			lvwFeeds.Items.Add(li)
		Next
	End Sub

	''' <summary>
	''' Returns only stories not yet in history, never Nothing. On a download or parse error it
	''' shows a message and returns the rows read so far. It also marks matching history rows as
	''' found, so previewing affects the sweep as well.
	''' </summary>
	Public Function GetRSSFeed(ByVal rssURL As String, ByVal FeedId As Integer) As DataTable
		Dim NewsTable As New DataTable
		Try
			NewsTable.Columns.Add("publisheddate", Type.GetType("System.DateTime"))
			NewsTable.Columns.Add("author", Type.GetType("System.String"))
			NewsTable.Columns.Add("title", Type.GetType("System.String"))
			NewsTable.Columns.Add("link", Type.GetType("System.String"))
			NewsTable.Columns.Add("description", Type.GetType("System.String"))
			NewsTable.Columns.Add("enclosureURL", Type.GetType("System.String"))
			NewsTable.Columns.Add("enclosureLength", Type.GetType("System.String"))
			NewsTable.Columns.Add("enclosureType", Type.GetType("System.String"))
			' These are not reset per item. Each keeps the last value read, including
			' channel-level title, link and description read before the first item.
			Dim strTitle As String = Nothing
			Dim strAuthor As String = Nothing
			Dim strLink As String = Nothing
			Dim strDescription As String = Nothing
			Dim strEnclosureURL As String = Nothing
			Dim strEnclosureLength As String = Nothing
			Dim strEnclosureType As String = Nothing
			Dim dtPubDate As DateTime = DateTime.MinValue

			Dim Xreader As XmlTextReader = Nothing
			Try
				Xreader = New XmlTextReader(rssURL)
				' DOCTYPE declarations are skipped, not processed.
				Xreader.DtdProcessing = DtdProcessing.Ignore
				While Xreader.Read
					If Xreader.NodeType = XmlNodeType.Element Then
						' Names are compared in lower case, so "pubDate" matches "pubdate".
						Select Case Xreader.Name.ToLower
							Case "title"
								strTitle = Xreader.ReadString
							Case "author"
								strAuthor = Xreader.ReadString
							Case "link"
								strLink = Xreader.ReadString
							Case "description"
								strDescription = Xreader.ReadString
								' Long descriptions are cut to 250 characters plus "...", e.g. 300
								' characters become 253.
								If strDescription.Length > 250 Then
									strDescription = strDescription.Substring(0, 250) + "..."
								End If
							Case "enclosure"
								If Xreader.HasAttributes Then
									Dim intIndex As Integer
									For intIndex = 0 To Xreader.AttributeCount - 1
										Xreader.MoveToAttribute(intIndex)
										Select Case Xreader.Name.ToLower
											Case "url"
												strEnclosureURL = Xreader.Value
											Case "length"
												strEnclosureLength = Xreader.Value
											Case "type"
												strEnclosureType = Xreader.Value
										End Select
									Next
								End If
							Case "pubdate"
								Dim strPublishedDate As String
								strPublishedDate = Xreader.ReadString
								Try
									dtPubDate = Convert.ToDateTime(strPublishedDate)
								Catch ex As Exception
									'This is goofy, but might work
									Try
										'Drop the " EDT" or whatever from the end, then add "GMT"
										strPublishedDate = strPublishedDate.Substring(0, strPublishedDate.Length - 5)
										strPublishedDate += "GMT"
										dtPubDate = Date.Parse(strPublishedDate)
									Catch
										' MinValue stands for an unknown date. The preview shows
										' it as "(unknown)".
										dtPubDate = DateTime.MinValue
									End Try
								End Try
						End Select
					End If
					If Xreader.NodeType = XmlNodeType.EndElement Then
						If Xreader.Name.ToLower = "item" Then
							'New item found - add it to the data table
							Dim drs() As DataRow
							' A story is known if its feed id and title match a history row, and
							' also its date when one was parsed. An unparsed date (MinValue) falls
							' back to the title alone.
							If dtPubDate = DateTime.MinValue Then
								' Quotes are doubled for the Select filter, e.g. O'Brien becomes
								' O''Brien.
								drs = dsHistory.Tables(0).Select("feedid = " + FeedId.ToString + " AND title = '" + strTitle.Replace("'", "''") + "'")
							Else
								' "F" gives the full date and time to the second in the invariant
								' culture, which a filter date literal between # delimiters is read in.
								drs = dsHistory.Tables(0).Select("feedid = " + FeedId.ToString + " AND pubdate = #" + dtPubDate.ToString("F", Globalization.CultureInfo.InvariantCulture) + "# AND title = '" + strTitle.Replace("'", "''") + "'")
							End If
							If drs.Length = 0 Then
								Dim dr As DataRow
								dr = NewsTable.NewRow
								dr("title") = strTitle
								dr("author") = strAuthor
								dr("link") = strLink
								' An empty description falls back to the title. Line breaks become
								' spaces for one-line display.
								If strDescription IsNot Nothing AndAlso strDescription.Length > 0 Then
									dr("description") = strDescription.Replace(ControlChars.CrLf, " ").Replace(ControlChars.Cr, " ").Replace(ControlChars.Lf, " ")
								Else
									dr("description") = strTitle
								End If
								dr("enclosureURL") = strEnclosureURL
								dr("enclosureLength") = strEnclosureLength
								dr("enclosureType") = strEnclosureType
								dr("publisheddate") = dtPubDate
								NewsTable.Rows.Add(dr)
							Else
								' Mark the row so the sweep at the end of Synchronize keeps it.
								drs(0)("found") = True
							End If
						End If
					End If
				End While
			Catch exWebException As WebException
				MessageBox.Show(String.Format(textRes.GetString("ERR_WEB_URL"), rssURL), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
			Catch ex As Exception
				MessageBox.Show(ex.Message, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
			Finally
				Xreader.Close()
			End Try
		Catch ex As Exception
		End Try
		Return NewsTable
	End Function

	Private Sub RSSNews_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
		Me.RefreshData()
	End Sub

	Private Sub lvwFeeds_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwFeeds.Resize
		Utilities.ResizeLastListViewColumn(lvwFeeds)
	End Sub

	Private Sub lvwNews_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwNews.Resize
		Utilities.ResizeLastListViewColumn(lvwNews)
	End Sub

	Public Overrides Sub EditButtonClicked()
		If lvwFeeds.SelectedItems.Count > 0 Then
			Dim intId As Integer = Integer.Parse(lvwFeeds.SelectedItems(0).SubItems(1).Text)
			Dim drs() As DataRow = ds.Tables(0).Select("id = " & intId.ToString)
			If drs.Length > 0 Then
				Dim dr As DataRow = drs(0)

				Dim dlg As New Edit
				dlg.Description = dr("description")
				dlg.URL = dr("url")
				dlg.GetFullStory = Convert.ToBoolean(dr("getfullstory"))

				If dlg.ShowDialog = Windows.Forms.DialogResult.OK Then
					'Save the input back to the DataRow
					dr("description") = dlg.Description
					dr("url") = dlg.URL
					dr("getfullstory") = dlg.GetFullStory

					Me.Save()

					'Re-Load the ListBox
					Me.RefreshData()
				End If
				dlg.Dispose()
			End If
		End If
	End Sub

	Public Overrides Sub AddButtonClicked()
		Dim dlg As New Edit
		If dlg.ShowDialog = Windows.Forms.DialogResult.OK Then
			'Generate an unique ID
			Dim intMaxId As Integer = 0
			' New id is the highest id plus one, e.g. ids 1, 2 and 5 give 6. Removing the highest
			' id lets it be handed out again.
			Dim drs() As DataRow = ds.Tables(0).Select("", "id DESC")
			If drs.Length > 0 Then
				intMaxId = Convert.ToInt32(drs(0)(0))
			End If
			intMaxId += 1

			'Create a new DataRow and save the input to it
			Dim dr As DataRow = ds.Tables(0).NewRow
			dr("id") = intMaxId
			dr("description") = dlg.Description
			dr("url") = dlg.URL
			dr("getfullstory") = dlg.GetFullStory
			dr("sync") = True
			'Add it to the DataSet and save
			ds.Tables(0).Rows.Add(dr)
			Me.Save()

			'Re-Load the ListBox
			Me.RefreshData()
		End If
		dlg.Dispose()
	End Sub

	Public Overrides Sub RemoveButtonClicked()
		If lvwFeeds.SelectedItems.Count > 0 Then
			Dim intId As Integer = Integer.Parse(lvwFeeds.SelectedItems(0).SubItems(1).Text)
			Dim drs() As DataRow = ds.Tables(0).Select("id = " & intId.ToString)
			If drs.Length > 0 Then
				'Get the user's consent
				If MessageBox.Show(String.Format(textRes.GetString("MSG_CONFIRM_REMOVE"), drs(0)("description")), Application.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
					'Remove the DataRow from the DataSet
					drs(0).Delete()
					Me.Save()

					'Update the interface
					Me.RefreshData()
				End If
			End If
		End If
	End Sub

	Private Sub lvwFeeds_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles lvwFeeds.ItemCheck
		Dim intId As Integer = Integer.Parse(lvwFeeds.Items(e.Index).SubItems(1).Text)
		Dim drs() As DataRow = ds.Tables(0).Select("id = " & intId.ToString)
		If drs.Length > 0 Then
			' ItemCheck fires before the box changes, so the new state comes from e.NewValue, not
			' from the item.
			drs(0)("sync") = e.NewValue
			Me.Save()
		End If
	End Sub

	Private Sub lvwFeeds_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwFeeds.SelectedIndexChanged
		Me.DisplayPreview()
	End Sub

	Private Sub DisplayPreview()
		Try
			' Each change of selection downloads the feed again, only while the preview is shown.
			If MyBase.ShowPreview Then
				'Clear the ListView
				lvwNews.Items.Clear()

				If lvwFeeds.SelectedItems.Count > 0 Then
					Me.OnMessageStart(textRes.GetString("MSG_PREVIEW"), textRes.GetString("MSG_PREVIEW"), False)
					Cursor.Current = Cursors.WaitCursor

					Dim strFeedURL As String = lvwFeeds.SelectedItems(0).SubItems(3).Text
					Dim intFeedID As Integer = Convert.ToInt32(lvwFeeds.SelectedItems(0).SubItems(1).Text)

					If strFeedURL.Length > 0 Then
						'Setup the Proxy Server stuff
						Internet.SetupProxy()
						Dim dt As DataTable = Me.GetRSSFeed(strFeedURL, intFeedID)
						If Not (dt Is Nothing) Then
							Dim dr As DataRow
							For Each dr In dt.Rows
								'Make the content into displayable text
								Dim strPublishedDate As String
								Dim dtPubDate As DateTime
								dtPubDate = Convert.ToDateTime(dr("publisheddate"))
								If dtPubDate <> DateTime.MinValue Then
									strPublishedDate = dtPubDate.ToString("g")
								Else
									strPublishedDate = "(unknown)"
								End If

								'Set the displayable text into the ListViewItem
								Dim li As New ListViewItem(strPublishedDate)
								li.SubItems.Add(dr("title").ToString)
								lvwNews.Items.Add(li)
							Next
						End If
					End If
				End If
			End If
		Catch ex As Exception
		Finally
			Me.OnMessageStop()
			Cursor.Current = Cursors.Default
		End Try
	End Sub

	Public Overrides Sub Synchronize()
		Dim settingsStore As New SettingsDB
		Dim strFullMessage As StringBuilder

		'Determine the total number of items or count up actual progress
		Dim intTotal As Integer = 0
		' The progress maximum is the number of ticked feeds.
		Dim intCur As Integer = 0
		Dim dr As DataRow
		For Each dr In ds.Tables(0).Rows
			If Convert.ToBoolean(dr("sync")) Then
				intTotal += 1
			End If
		Next

		'Only sync those item checked on the listbox
		Try
			Me.OnProgressStart(textRes.GetString("MSG_SYNC"), String.Format(textRes.GetString("MSG_SYNC_DEL"), ControlChars.CrLf), 0, intTotal, intCur, True)

			'Clear old feed information out
			Me.RemoveOldNews()

			'Setup the Proxy Server stuff
			Internet.SetupProxy()

			'Loop through the list of feeds updating the Notes as we go
			For Each dr In ds.Tables(0).Rows
				' Cancelling skips the remaining feeds, but the loop still finishes and history is
				' still swept and saved.
				If Not Me.ProgressCancelled AndAlso Convert.ToBoolean(dr("sync")) Then
					intCur += 1
					Me.OnProgressUpdate(String.Format(textRes.GetString("MSG_SYNC_MSG"), ControlChars.CrLf, dr("description").ToString), intCur)

					Dim strFeedURL As String = dr("url").ToString
					Dim intFeedID As Integer = Convert.ToInt32(dr("id"))
					Dim dt As DataTable = Me.GetRSSFeed(strFeedURL, intFeedID)

					'Go through the list of new news stories inserting them onto the iPod
					Dim drNews As DataRow
					For Each drNews In dt.Rows
						If Me.ProgressCancelled Then
							Exit For
						Else
							Me.OnProgressUpdate(String.Format(textRes.GetString("MSG_SYNC_MSG"), ControlChars.CrLf, dr("description").ToString & ControlChars.CrLf & drNews("title").ToString), intCur)
						End If

						'Make the content into displayable text
						strFullMessage = New StringBuilder
						strFullMessage.Append(drNews("title").ToString & Environment.NewLine)
						If drNews("author").ToString.Length > 0 Then
							strFullMessage.Append(textRes.GetString("OUT_BY_LINE") & drNews("author").ToString & Environment.NewLine)
						End If
						strFullMessage.Append("--------------------------------" & Environment.NewLine)
						strFullMessage.Append(drNews("description") + Environment.NewLine + Environment.NewLine)

						'See if they want the full story fetched
						If Convert.ToBoolean(dr("getfullstory")) Then
							strFullMessage.Append("--------------------------------" & Environment.NewLine)
							Me.OnProgressUpdate(String.Format(textRes.GetString("MSG_SYNC_MSG"), ControlChars.CrLf, dr("description").ToString + ControlChars.CrLf + drNews("title") + ControlChars.CrLf + textRes.GetString("MSG_SYNC_FULL")), intCur)
							Dim fullStory As String = Me.GetFullStory(drNews("link").ToString, drNews("title"))
							strFullMessage.Append(fullStory + ControlChars.CrLf)
						End If

						'Wordwrap/Insert the note onto the iPod
						Note.TransferNoteToiPod(Me.iPodDrive, drNews("title").ToString, strFullMessage.ToString, "RSS News\" & dr("description").ToString)

						'Update our history database
						Dim hdr As DataRow
						' New rows are marked found so the sweep below keeps them. An unparsed
						' date is stored as MinValue.
						hdr = dsHistory.Tables(0).NewRow
						hdr("feedid") = Convert.ToInt32(dr("id"))
						hdr("pubdate") = Convert.ToDateTime(drNews("publisheddate"))
						hdr("title") = Convert.ToString(drNews("title"))
						hdr("found") = True
						dsHistory.Tables(0).Rows.Add(hdr)
					Next drNews
				End If
			Next dr

			' Sweep the history. Stories of feeds that were unticked, skipped by cancelling, or
			' failed to download stay unmarked and are dropped here. On the next sync those
			' stories count as new again.
			Dim i As Integer
			' Walk backwards so indexes stay valid when Delete removes a newly added row from the
			' collection.
			For i = dsHistory.Tables(0).Rows.Count - 1 To 0 Step -1
				If Not dsHistory.Tables(0).Rows(i)("found") Then
					dsHistory.Tables(0).Rows(i).Delete()
				End If
			Next i

			'Save the history
			Me.SaveHistory()

			'Set the display after the sync because of the overwritten cursor on the ListView control
			Me.DisplayPreview()
		Catch ex As Exception
			LogFile.WriteLog("RSSNews.Sync", ex.Message, True, True)
		Finally
			'Closes the progress box
			Me.OnProgressStop()
		End Try
	End Sub

	Private Function GetFullStory(ByVal URL As String, ByVal Title As String) As String
		Dim net As New Internet
		Dim ReturnString As String = ""
		Try
			Dim ContentString As String = net.WebDownloadToString(URL)

			'Check to see if there really was something stored from the download
			If Not ContentString Is Nothing Then
				'Only look at the page from the <body> tag on
				Dim bodyIndex As Integer = ContentString.IndexOf("<body")
				' The match is case-sensitive, and at index 0 nothing is cut, so "<BODY" leaves
				' the whole page in.
				If bodyIndex > 0 Then
					ContentString = ContentString.Substring(bodyIndex)
				End If

				'Find and replace all HTML text
				Dim TagsOutContent As String
				TagsOutContent = Regex.Replace(ContentString, "<(.|\n)+?>", "")
				Const strPattern As String = "<[^>]*>"
				' Removes everything from "<" to the next ">", e.g. "<b>Hi</b>" becomes "Hi".
				TagsOutContent = New Regex(strPattern).Replace(ContentString, String.Empty)

				Dim ReplaceLineBreaks As String
				' Newlines become "<br>" markers so the break collapsing below can work on them.
				' They are turned into CrLf again afterwards.
				ReplaceLineBreaks = New Regex("(\r\n|\n)").Replace(TagsOutContent, "<br>")

				Dim ReplaceTabs As String
				ReplaceTabs = ReplaceLineBreaks.Replace(ControlChars.Tab, " ")

				Dim NoExtraSpaces As String
				' Each pass halves a run of spaces, so 8 spaces become 4, then 2, then 1. A run of
				' 9 ends as 2.
				NoExtraSpaces = ReplaceTabs.Replace("  ", " ")
				NoExtraSpaces = NoExtraSpaces.Replace("  ", " ")
				NoExtraSpaces = NoExtraSpaces.Replace("  ", " ")

				'Deal with the BR tags
				NoExtraSpaces = NoExtraSpaces.Replace("<BR>", "<br>")
				NoExtraSpaces = NoExtraSpaces.Replace("<BR />", "<br />")
				NoExtraSpaces = NoExtraSpaces.Replace("<BR/>", "<br/>")
				NoExtraSpaces = NoExtraSpaces.Replace("<br> ", "<br>")
				NoExtraSpaces = NoExtraSpaces.Replace(" <br>", "<br>")
				NoExtraSpaces = NoExtraSpaces.Replace("<br />", "<br>")
				NoExtraSpaces = NoExtraSpaces.Replace("<br/>", "<br>")

				'Start with the P tags
				NoExtraSpaces = NoExtraSpaces.Replace("<p>", "\r\n\r\n")
				NoExtraSpaces = NoExtraSpaces.Replace("<p />", "\r\n\r\n")
				NoExtraSpaces = NoExtraSpaces.Replace("<p/>", "\r\n\r\n")
				NoExtraSpaces = NoExtraSpaces.Replace("<P>", "\r\n\r\n")
				NoExtraSpaces = NoExtraSpaces.Replace("<P />", "\r\n\r\n")
				NoExtraSpaces = NoExtraSpaces.Replace("<P/>", "\r\n\r\n")
				NoExtraSpaces = NoExtraSpaces.Replace("</P>", "")
				NoExtraSpaces = NoExtraSpaces.Replace("</p>", "")

				'Get rid of the non-breaking spaces
				NoExtraSpaces = NoExtraSpaces.Replace("&nbsp;", " ")

				' Repeats until no three breaks remain in a row, leaving at most one blank line.
				' DoEvents keeps the UI responsive on long pages.
				Do
					Application.DoEvents()
					'Zap the blank lines that aren't just one at a time.
					NoExtraSpaces = NoExtraSpaces.Replace("<br><br><br>", "<br><br>")
				Loop While NoExtraSpaces.IndexOf("<br><br><br>") <> -1

				'Now make all breaks into carriage returns / line feeds
				NoExtraSpaces = NoExtraSpaces.Replace("<br>", ControlChars.CrLf)

				'If the Title appears in the content then remove it from there
				Dim titleIndex As Integer = NoExtraSpaces.IndexOf(Title)
				' Drops everything up to and including the first exact match of the title. A title
				' at the very start is left in place.
				If titleIndex > 0 Then
					NoExtraSpaces = NoExtraSpaces.Substring(titleIndex + Title.Length)
				End If

				'Trim any trailing spaces from the text since it looks bad
				NoExtraSpaces = NoExtraSpaces.Trim

				'Store the result in the function result
				ReturnString = NoExtraSpaces
			End If
		Catch ex As Exception
			LogFile.WriteLog("RSSNews.GetLinkedPage", ex.Message, True, True)
		End Try
		' Empty string when the download fails or returns Nothing.
		Return ReturnString
	End Function

	Private Sub RemoveOldNews()
		Try
			Dim db As New SettingsDB

			'Determine the retention days
			Dim intRetentionDays As Integer = Convert.ToInt32(db.GetSetting("RSS News", "RetentionDays", "5"))
			'If it is zero then they want to keep the news so don't remove it
			If intRetentionDays = 0 Then Exit Try

			Dim strRssNewsDir As String
			'Determine the directory of the notes
			If Convert.ToBoolean(db.GetSetting("Notes Library", "IncludeAppFolder", "False")) = True Then
				strRssNewsDir = Me.iPodDrive & "Notes\" & Application.ProductName & "\RSS News"
			Else
				strRssNewsDir = Me.iPodDrive & "Notes\RSS News"
			End If

			'Now get the list of files inside that Dir
			RemoveOldNewsFromDir(strRssNewsDir, intRetentionDays)
		Catch ex As Exception
			LogFile.WriteLog("RSSNews.RemoveOldNews", ex.Message, True, True)
		End Try
	End Sub

	Private Sub RemoveOldNewsFromDir(ByVal Dir As String, ByVal RetentionDays As Integer)
		'If we've passed for a directory that doesn't exist then just return
		If Not Directory.Exists(Dir) Then Return

		Dim fileList() As String = Directory.GetFileSystemEntries(Dir)
		Dim filename As String
		For Each filename In fileList
			Try
				If Directory.Exists(filename) Then
					'If it is a directory then recurse into that directory
					RemoveOldNewsFromDir(filename, RetentionDays)
				Else
					'It is a file, see if it needs to be deleted
					If File.Exists(filename) Then
						' Age counts from creation time. With 5 days, a note created at noon on
						' the 1st goes at the first sync after noon on the 6th.
						If File.GetCreationTime(filename).AddDays(RetentionDays) < DateTime.Now Then
							'Remove the file
							File.Delete(filename)
						End If
					End If
				End If

				'See if the directory is now empty, if so remove it
				If Directory.Exists(filename) Then
					If Directory.GetFileSystemEntries(filename).GetLength(0) = 0 Then
						' A non-recursive delete would throw on a folder that is not empty. The
						' check above prevents that.
						Directory.Delete(filename, False)
					End If
				End If
			Catch ex As Exception
				'Ignore any file/directory-specific errors
			End Try
		Next filename
	End Sub

	Public Overrides Function GetSettingsControl() As PluginSettingsControl
		'Return the settings control
		Return New Settings
	End Function

	Public Overrides Sub CustomButton1Clicked()
		Try
			'Show the Suggested Feeds screen
			Dim frmSuggested As New SuggestedFeeds
			If frmSuggested.ShowDialog = Windows.Forms.DialogResult.OK Then
				'Retrieve the feeds that should be added
				Dim dtFeeds As DataTable = frmSuggested.GetNewFeedTable

				' The id is incremented for each feed added, so several new feeds get distinct ids
				' in one pass.
				Dim intMaxId As Integer = 0
				Dim drs() As DataRow = ds.Tables(0).Select("", "id DESC")
				If drs.Length > 0 Then
					intMaxId = Convert.ToInt32(drs(0)(0))
				End If

				'Add any of the Suggested Feeds that aren't already in the list
				Dim dr As DataRow
				For Each dr In dtFeeds.Rows
					'Check to see if the feed already exists
					If ds.Tables(0).Select("url = '" + dr("url").ToString.Replace("'", "''") + "'").GetLength(0) = 0 Then
						'This is a new feed we want to add to our RSSNews database

						'We must generate a new id for the inserted data
						intMaxId += 1

						'Add the new feed to the database
						Dim drNewFeed As DataRow = ds.Tables(0).NewRow
						drNewFeed("id") = intMaxId
						drNewFeed("description") = dr("title").ToString
						drNewFeed("url") = dr("url").ToString
						drNewFeed("getfullstory") = False
						drNewFeed("sync") = True

						'Add the row to the table
						ds.Tables(0).Rows.Add(drNewFeed)
					End If
				Next dr

				'Save the new feeds
				Me.Save()

				'Display the result
				Me.RefreshData()
			End If
		Catch ex As Exception
			LogFile.WriteLog("RSSNewsPlugin.RSSNews.CustomButton1Clicked", ex.Message, True, True)
		End Try
	End Sub

	Protected Overrides Sub ShowPreviewChanged()
		lvwNews.Visible = MyBase.ShowPreview
		splSplitter.Visible = MyBase.ShowPreview
		If MyBase.ShowPreview Then
			lvwFeeds.Dock = DockStyle.Top
		Else
			lvwFeeds.Dock = DockStyle.Fill
		End If
	End Sub

	Public Overrides Sub RemoveDataFromiPod()
		Try
			Dim strNotesDir As String

			'Determine the base directory where the notes are
			Dim db As New SettingsDB
			If Convert.ToBoolean(db.GetSetting("Notes Library", "IncludeAppFolder", "False")) = True Then
				strNotesDir = Me.iPodDrive & "Notes\" & Application.ProductName & "\RSS News"
			Else
				strNotesDir = Me.iPodDrive & "Notes\RSS News"
			End If

			'Delete the directory where the notes are (if it exists)
			If Directory.Exists(strNotesDir) Then
				' The history file is kept, so stories still listed in it are not written again on
				' the next sync.
				Directory.Delete(strNotesDir, True)
			End If
		Catch ex As Exception
			LogFile.WriteLog("RSSNews.RemoveDataFromiPod", ex.Message, True, True)
		End Try
	End Sub

End Class
