' Shows a dialog that fetches the UK Yahoo cinema search page for a given city, scrapes the cinema
' dropdown into a checkable list with alternating row colours, and keeps the postcode the page
' echoed back. The lookup runs from the constructor, so the list is filled before the form is
' shown. The user checks cinemas and closes with OK or Cancel, after which the caller reads
' GetTheaterTable. That table pairs the stored postcode with each checked cinema's code and name.
' Download or parse failures are logged and leave the list partly or wholly empty, while a page
' reporting no cinemas shows a message instead.
Imports System
Imports System.ComponentModel
Imports System.Reflection
Imports System.Resources
Imports System.Text
Imports System.Windows.Forms

Imports Galsato.Mark.Springfield.Libraries
Imports Galsato.Mark.Springfield.Libraries.PluginLibrary

Public Class TheaterList

    ''' <summary>
    ''' The network request runs synchronously here, so construction blocks until the page is
    ''' fetched and parsed.
    ''' </summary>
    Public Sub New(ByVal SearchCity As String)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

        city = SearchCity

        ' city must be assigned first because GetTheaters builds the request URL from it; the
        ' Boolean argument is never read by GetTheaters.
        GetTheaters(False)
    End Sub

    Private textRes As ResourceManager = _
        New System.Resources.ResourceManager("Galsato.Mark.Springfield.Plugins.MoviesYahooUKPlugin.AppText", Assembly.GetExecutingAssembly())

    Private city As String
    ''' <summary>
    ''' Replaced only when the page contains the zip input field, so an unparsed page leaves every
    ''' row from GetTheaterTable with an empty zip.
    ''' </summary>
    Private zip As String = ""

    Private Sub GetTheaters(ByVal CityKey As Boolean)
        Dim sndData As String
        Dim netConnection As Internet = New Internet

        Try
            ' The city is percent-escaped so spaces and punctuation survive as a query value, e.g.
            ' "St Albans" becomes "St%20Albans".
            sndData = netConnection.WebDownloadToString("http://uk.movies.yahoo.com/cinemas/index.html?zip=" & Uri.EscapeDataString(city) & "&sp=dr")

            ' A result starting with "ERROR:" is treated as a failed download and logged verbatim
            ' in the Else branch.
            If sndData.StartsWith("ERROR:") = False Then
                If sndData.IndexOf("No cinemas were found") = -1 Then
                    Dim blnAlternate As Boolean = False
                    Dim intIndexStart As Integer
                    Dim intIndexEnd As Integer
                    Dim strCode As String
                    Dim strName As String

                    Try
                        intIndexStart = sndData.IndexOf("name=" & Chr(34) & "zip" & Chr(34))

                        If intIndexStart > -1 Then
                            ' get the zip code that was used
                            intIndexStart = sndData.IndexOf("value", intIndexStart + 1)
                            ' Moves from the value attribute to its opening quote, then to the
                            ' closing quote; the text between is the postcode the site actually
                            ' used.
                            intIndexStart = sndData.IndexOf(Chr(34), intIndexStart + 1)
                            intIndexEnd = sndData.IndexOf(Chr(34), intIndexStart + 1)
                            zip = sndData.Substring(intIndexStart + 1, intIndexEnd - intIndexStart - 1)

                            intIndexStart = sndData.IndexOf("name=" & Chr(34) & "cid" & Chr(34))

                            If intIndexStart > -1 Then
                                ' find the default item
                                intIndexStart = sndData.IndexOf("value=" & Chr(34) & "*" & Chr(34), intIndexStart)

                                If intIndexStart > -1 Then
                                    ' find end of combobox
                                    Dim intIndexListStart As Integer = sndData.IndexOf("</select>", intIndexStart)

                                    If intIndexListStart > -1 Then
                                        Do
                                            'get next item
                                            intIndexStart = sndData.IndexOf("<option value=", intIndexStart + 1)

                                            ' An option found beyond the closing select tag is not
                                            ' added, and the loop condition then ends the scan.
                                            If intIndexStart <> -1 AndAlso intIndexStart < intIndexListStart Then
                                                intIndexStart = sndData.IndexOf(Chr(34), intIndexStart + 1)
                                                intIndexEnd = sndData.IndexOf(Chr(34), intIndexStart + 1)
                                                ' For <option value="123">Odeon</option> this yields
                                                ' code "123", and the next lines take name "Odeon"
                                                ' from between ">" and "</option>".
                                                strCode = sndData.Substring(intIndexStart + 1, intIndexEnd - intIndexStart - 1)

                                                intIndexStart = sndData.IndexOf(">", intIndexEnd)
                                                intIndexEnd = sndData.IndexOf("</option>", intIndexStart + 1)
                                                strName = sndData.Substring(intIndexStart + 1, intIndexEnd - intIndexStart - 1)

                                                ' The item's own text stays empty; code and name go
                                                ' into sub-items 1 and 2, the indices
                                                ' GetTheaterTable reads back.
                                                Dim objItem As ListViewItem = New ListViewItem("")

                                                objItem.SubItems.Add(strCode)
                                                objItem.SubItems.Add(strName)

                                                objItem.UseItemStyleForSubItems = True

                                                ' Colours alternate starting with white, so the
                                                ' first, third, fifth rows are white and the rest
                                                ' light blue.
                                                If blnAlternate = True Then
                                                    objItem.BackColor = Color.FromArgb(237, 243, 254)
                                                Else
                                                    objItem.BackColor = Color.White
                                                End If

                                                blnAlternate = Not (blnAlternate)

                                                Me.lvwItems.Items.Add(objItem)
                                            End If

                                        Loop While intIndexStart <> -1 AndAlso intIndexStart < intIndexListStart
                                    End If
                                End If
                            End If
                        End If

                        Return
                    Catch ex As Exception
                        ' A malformed page, such as a missing closing quote that gives Substring a
                        ' negative length, lands here; items already added stay in the list.
                        LogFile.WriteLog("ShowtimeYahooUKPlugin.TheaterList.GetTheaters", ex.Message, True, True)
                        Return
                    End Try
                Else
                    ' The resource text is used as a format string with the city as its first
                    ' argument.
                    MessageBox.Show(String.Format(textRes.GetString("MSG_NO_MOVIE_INFO"), city), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Return
                End If
            Else
                LogFile.WriteLog("ShowtimesYahooUK.TheaterList.GetTheaters", sndData, True, True)
            End If
        Catch ex As Exception
            LogFile.WriteLog("ShowtimesYahooUK.TheaterList.GetTheaters", ex.Message, True, True)
        End Try
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnCheckAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCheckAll.Click
        For Each item As ListViewItem In Me.lvwItems.Items
            item.Checked = True
        Next
    End Sub

    Private Sub btnUncheckAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUncheckAll.Click
        For Each item As ListViewItem In Me.lvwItems.Items
            item.Checked = False
        Next
    End Sub

    ''' <summary>
    ''' A new table is built on every call from checked items only; with nothing checked it still
    ''' returns the three string columns and no rows.
    ''' </summary>
    Public Function GetTheaterTable() As DataTable
        Dim table As DataTable = New DataTable("theaters")
        Dim row As DataRow

        table.Columns.Add("zip", Type.GetType("System.String"))
        table.Columns.Add("code", Type.GetType("System.String"))
        table.Columns.Add("name", Type.GetType("System.String"))

        For Each item As ListViewItem In lvwItems.CheckedItems
            row = table.NewRow

            row("zip") = zip
            row("code") = item.SubItems(1).Text
            row("name") = item.SubItems(2).Text

            table.Rows.Add(row)
        Next

        Return table
    End Function

    ''' <summary>
    ''' Keeps the last column stretched to fill the list's width whenever the list resizes.
    ''' </summary>
    Private Sub lvwItems_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwItems.Resize
        Utilities.ResizeLastListViewColumn(lvwItems)
    End Sub
End Class
