' Shows a checkable list of the theaters in one city, read from a web search page, and hands the
' checked ones back as a table. The constructor takes a "province;city" string. AfterInitialize
' splits it and calls GetTheaters, which builds the query, downloads the page and adds one list
' row per theater with its code, name and address. A download error or exception is logged and
' leaves the list empty or partly filled. After OK, the caller reads GetTheaterTable.
Imports System.Web
Imports Galsato.Mark.Springfield.Libraries.PluginLibrary

Public Class TheaterList

    Private textRes As Resources.ResourceManager = New Resources.ResourceManager("Galsato.Mark.Springfield.Plugins.MoviesTributePlugin.AppText", Reflection.Assembly.GetExecutingAssembly())
    Private province As String
    Private city As String

    Public Sub New(ByVal TheaterCity As String)
        MyBase.New()

        InitializeComponent()

        city = TheaterCity
        AfterInitialize()
    End Sub

    Private Sub AfterInitialize()
        Dim strArray() As String

        ' This runs before the split, so both parts change: "P;O'Hara" gives city "O''Hara". Both
        ' are URL-encoded when the request is built, a space becoming "+".
        city = city.Replace("'", "''")

        ' TheaterCity must hold province and city separated by ';'. Without one, strArray(1)
        ' throws here, and nothing in this class catches it, so the constructor fails.
        strArray = city.Split(New [Char]() {";"c})
        province = strArray(0)
        city = strArray(1)

        GetTheaters()

    End Sub

    ''' <summary>
    ''' Parsing starts at the genre select. Each theater block begins at a showSearch2 div: the
    ''' block's first link gives the code from its href and the name from its text, and the tLeft
    ''' div that follows gives the address. Each pass cuts the page past the block just read, so the
    ''' loop ends when no block remains.
    ''' </summary>
    Private Sub GetTheaters()
        Dim thisInternet As Internet = New Internet
        Dim htmlStart As Int32
        Dim theaterHTML As String
        Dim theaterCode As String
        Dim theaterName As String
        Dim theaterLocation As String
        Dim strURL As String
        Dim strHTML As String
        Dim lvwItem As ListViewItem
        Dim boolAlternate As Boolean = False

        Try
            strURL = "http://www.tribute.ca/st.aspx?s=1&p=" & HttpUtility.UrlEncode(province) & "&c=" & HttpUtility.UrlEncode(city)
            strHTML = thisInternet.WebDownloadToString(strURL)

            If Not strHTML.StartsWith("ERROR:") Then
                Dim tag1 As Int32

                htmlStart = strHTML.IndexOf("<select name=""genre""")
                If htmlStart > -1 Then
                    strHTML = strHTML.Substring(htmlStart)

                    Do
                        htmlStart = strHTML.IndexOf("<div class=""showSearch2"">")
                        If htmlStart > -1 Then
                            strHTML = strHTML.Substring(strHTML.IndexOf("<a ", htmlStart))
                            ' The offsets skip the matched text itself: 6 for the href attribute
                            ' with its opening quote, and 2 for the closing quote and '>'.
                            strHTML = strHTML.Substring(strHTML.IndexOf("href=""") + 6)
                            theaterCode = strHTML.Substring(0, strHTML.IndexOf("""")).Trim
                            strHTML = strHTML.Substring(strHTML.IndexOf(""">") + 2)
                            theaterName = strHTML.Substring(0, strHTML.IndexOf("</")).Trim

                            'Get the theater location
                            strHTML = strHTML.Substring(strHTML.IndexOf("<div class=""tLeft"">") + 19)
                            ' The 19 added above is the length of the tLeft div tag, so the
                            ' address text starts right after it and runs to the first closing
                            ' div.
                            theaterHTML = strHTML.Substring(0, strHTML.IndexOf("</div>"))

                            ' Only the first link in the address block is removed, together with
                            ' its text; the +4 covers the length of "</a>".
                            tag1 = theaterHTML.IndexOf("<a")
                            If tag1 > -1 Then
                                Dim tag2 As Int32
                                tag2 = theaterHTML.IndexOf("</a>", tag1)
                                If tag2 > -1 Then
                                    theaterHTML = theaterHTML.Remove(tag1, (tag2 - tag1) + 4)
                                End If
                            End If

                            ' Strips every opening h2 tag including its attributes. Closing h2
                            ' tags are removed by the Replace calls below.
                            Do
                                tag1 = theaterHTML.IndexOf("<h2")
                                If tag1 > -1 Then
                                    Dim tag2 As Int32
                                    tag2 = theaterHTML.IndexOf(">", tag1)
                                    If tag2 > -1 Then
                                        theaterHTML = theaterHTML.Remove(tag1, (tag2 - tag1) + 1)
                                    End If
                                End If
                            Loop Until tag1 = -1
                            theaterHTML = theaterHTML.Replace("&nbsp;", "")
                            theaterHTML = theaterHTML.Replace("</h2>", "")
                            ' The forms with a leading space are replaced first, so no space is
                            ' left before the comma. "<h2>12 Main St<br/>Town</h2>" becomes "12
                            ' Main St, Town".
                            theaterHTML = theaterHTML.Replace(" <br/>", ", ")
                            theaterHTML = theaterHTML.Replace("<br/>", ", ")
                            theaterHTML = theaterHTML.Replace(" <br />", ", ")
                            theaterHTML = theaterHTML.Replace("<br />", ", ")
                            ' A break at the end of the block would leave a trailing ", ", which
                            ' is cut off here.
                            If theaterHTML.EndsWith(", ") Then theaterHTML = theaterHTML.Remove(theaterHTML.Length - 2, 2)
                            theaterLocation = theaterHTML

                            ' Rows without a code are skipped. Column 0 stays blank, and code,
                            ' name and address sit in subitems 1 to 3, the indices GetTheaterTable
                            ' reads back, so the two orders must match. The background colour
                            ' alternates only over rows actually added.
                            If theaterCode.Length > 0 Then
                                lvwItem = New ListViewItem("")
                                lvwItem.SubItems.Add(theaterCode)
                                lvwItem.SubItems.Add(HttpUtility.HtmlDecode(theaterName))
                                lvwItem.SubItems.Add(HttpUtility.HtmlDecode(theaterLocation))
                                lvwItem.UseItemStyleForSubItems = True
                                If boolAlternate Then
                                    lvwItem.BackColor = Color.FromArgb(237, 243, 254)
                                Else
                                    lvwItem.BackColor = Color.White
                                End If
                                boolAlternate = Not boolAlternate

                                lvwItems.Items.Add(lvwItem)
                            End If
                        End If
                    Loop Until htmlStart = -1
                End If
            Else
                LogFile.WriteLog("MoviesTributePlugin.TheaterList.GetTheaters", "Web Download Error:" & vbCrLf & strHTML, True, True)
            End If

        Catch ex As Exception
            LogFile.WriteLog("MoviesTributePlugin.TheaterList.GetTheaters", ex.Message, True, True)
        End Try

    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub btnCheckAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCheckAll.Click
        Dim lvwItem As ListViewItem

        For Each lvwItem In lvwItems.Items
            lvwItem.Checked = True
        Next
    End Sub

    Private Sub btnUncheckAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnUncheckAll.Click
        Dim lvwItem As ListViewItem

        For Each lvwItem In lvwItems.Items
            lvwItem.Checked = False
        Next
    End Sub

    ''' <summary>
    ''' Builds a table named "theaters" with name, code and location columns from the checked rows
    ''' only. With nothing checked it returns the table with no rows.
    ''' </summary>
    Public Function GetTheaterTable() As DataTable
        Dim dtTheaters As DataTable
        Dim lvwItem As ListViewItem
        Dim dtrNew As DataRow

        dtTheaters = New DataTable("theaters")
        dtTheaters.Columns.Add("name", Type.GetType("System.String"))
        dtTheaters.Columns.Add("code", Type.GetType("System.String"))
        dtTheaters.Columns.Add("location", Type.GetType("System.String"))

        For Each lvwItem In lvwItems.CheckedItems
            dtrNew = dtTheaters.NewRow
            dtrNew.Item("code") = lvwItem.SubItems(1).Text
            dtrNew.Item("name") = lvwItem.SubItems(2).Text
            dtrNew.Item("location") = lvwItem.SubItems(3).Text
            dtTheaters.Rows.Add(dtrNew)
        Next

        Return dtTheaters

    End Function

    Private Sub lvwItems_Resize_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwItems.Resize
        Utilities.ResizeLastListViewColumn(lvwItems)
    End Sub
End Class
