' Downloads today's showtimes page for one ZIP code, isolates the theater drop-down, and fills a
' checkable list view with one row per theater holding its id and name. Loading runs inside the
' constructor, so the rows exist before the form is shown. After the dialog closes with OK, the
' caller reads the checked theaters through GetTheaterTable as rows of name and code. Download
' errors and parse exceptions go to the log file rather than to the caller.
Imports System.Resources
Imports System.Reflection

Public Class TheaterList
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Supplies localized message text, such as the no-theaters notice.
    ''' </summary>
    Dim textRes As New ResourceManager("Galsato.Mark.Springfield.Plugins.MoviesYahooPlugin.AppText", _
    Assembly.GetExecutingAssembly())

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' Set by the constructor before GetTheaters runs, which builds the page address from it.
    ''' </summary>
    Dim zipCode As String

    Public Sub New(ByVal Zip As String)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        zipCode = Zip
        GetTheaters()

    End Sub

#End Region

    Private Sub GetTheaters()

        Dim inet As New Libraries.PluginLibrary.Internet

        Try

            ' Month and day carry no leading zeros, followed by the four-digit year.
            Dim todayString As String = Date.Today.ToString("M/d/yyyy")
            Dim foundLocation As Boolean = False

            Dim url As String = "http://www.fandango.com/" & zipCode & "_movietimes/?date=" & todayString

            Dim html As String = inet.WebDownloadToString(url)
            ' The download helper reports failure as returned text beginning "ERROR:" rather than
            ' by throwing, so that text is logged as-is.
            If html.StartsWith("ERROR:") Then
                Libraries.PluginLibrary.LogFile.WriteLog("ShowtimesYahoo.Edit.GetTheaters", html, True, True)
            Else
                If html.IndexOf("No theaters available for") > -1 Then
                    MessageBox.Show(String.Format(Me.textRes.GetString("MSG_NO_MOVIE_INFO"), zipCode), _
                     Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Else
                    Dim index As Integer = -1
                    Dim shade As Boolean = False

                    ' Trims the page to start at the theater select element and end before its
                    ' closing tag, so only its options are scanned.
                    index = html.IndexOf("class=""allTheaters""")
                    html = html.Substring(index)

                    index = html.IndexOf("</select>")
                    If index > -1 Then
                        html = html.Substring(0, index)
                    End If

                    ' Each pass handles the first remaining option and then cuts the text past it;
                    ' the loop ends once no "<option " is left.
                    Do
                        Try
                            Dim theaterId As String = ""
                            Dim theaterName As String = ""

                            index = html.IndexOf("<option ")
                            If index > -1 Then
                                foundLocation = True
                                Dim valueEndIndex As Integer
                                Dim valueStartIndex As Integer = html.IndexOf("value=", index)
                                ' Moves from the attribute name to its opening quote, then finds
                                ' the closing quote.
                                valueStartIndex = html.IndexOf("""", valueStartIndex)
                                valueEndIndex = html.IndexOf("""", valueStartIndex + 1)
                                If valueStartIndex < valueEndIndex Then

                                    Dim value As String = html.Substring(valueStartIndex + 1, valueEndIndex - valueStartIndex - 1)

                                    If (value.Length > 0) Then

                                        ' The id lies between the last underscore and
                                        ' "/theaterpage?"; for "/cinema_ab12/theaterpage?" the
                                        ' underscore is at 7 and the marker at 12, giving
                                        ' Substring(8, 4) = "ab12".
                                        valueStartIndex = value.IndexOf("/theaterpage?")
                                        valueEndIndex = value.LastIndexOf("_")
                                        theaterId = value.Substring(valueEndIndex + 1, valueStartIndex - valueEndIndex - 1)

                                        ' The name is the text between the option tag's ">" and
                                        ' "</option>".
                                        valueStartIndex = html.IndexOf(">", index)
                                        valueEndIndex = html.IndexOf("</option>", valueStartIndex)
                                        theaterName = html.Substring(valueStartIndex + 1, valueEndIndex - valueStartIndex - 1)

                                        ' The first column stays blank for the checkbox; subitems
                                        ' 1 and 2 hold id and name, the indexes GetTheaterTable
                                        ' reads back.
                                        Dim lvi As New ListViewItem("")

                                        lvi.SubItems.Add(theaterId)
                                        lvi.SubItems.Add(theaterName)

                                        lvi.UseItemStyleForSubItems = True
                                        ' Alternates a light blue and white background on
                                        ' successive rows.
                                        If shade Then
                                            lvi.BackColor = Color.FromArgb(237, 243, 254)
                                        Else
                                            lvi.BackColor = Color.White
                                        End If

                                        shade = Not shade

                                        lvwItems.Items.Add(lvi)

                                    End If

                                End If

                                ' Cuts at "</option>" when a value was parsed, otherwise at the
                                ' value's closing quote, so the next search starts after this
                                ' option's "<option ".
                                html = html.Substring(valueEndIndex)

                            End If
                        Catch ex As Exception
                            ' A failure while parsing one option is logged here instead of ending
                            ' GetTheaters.
                            Libraries.PluginLibrary.LogFile.WriteLog("ShowtimeYahooPlugin.TheaterList.GetTheaters", ex.Message, True, True)
                        End Try

                    Loop Until index = -1

                End If  'html.IndexOf("No theaters available for") > -1
            End If  ' html.StartsWith("ERROR:")

        Catch ex As Exception

            Libraries.PluginLibrary.LogFile.WriteLog("ShowtimesYahoo.Edit.GetTheaters", ex.Message, True, True)

        End Try

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Setting DialogResult tells the caller which button closed the dialog.
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnCheckAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCheckAll.Click
        Dim lvi As ListViewItem
        For Each lvi In lvwItems.Items
            lvi.Checked = True
        Next
    End Sub

    Private Sub btnUncheckAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUncheckAll.Click
        Dim lvi As ListViewItem
        For Each lvi In lvwItems.Items
            lvi.Checked = False
        Next
    End Sub

    ''' <summary>
    ''' Only checked rows are copied, so the table is empty when nothing is checked; "code" comes
    ''' from subitem 1 and "name" from subitem 2.
    ''' </summary>
    Public Function GetTheaterTable() As DataTable

        Dim dt As New DataTable("theaters")
        dt.Columns.Add("name", Type.GetType("System.String"))
        dt.Columns.Add("code", Type.GetType("System.String"))
        Dim dr As DataRow
        Dim lvi As ListViewItem
        For Each lvi In lvwItems.CheckedItems
            dr = dt.NewRow
            dr.Item("code") = lvi.SubItems(1).Text
            dr.Item("name") = lvi.SubItems(2).Text
            dt.Rows.Add(dr)
        Next

        Return dt

    End Function

    Private Sub lvwItems_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwItems.Resize
        ' Widens the last column to fill the list view whenever it is resized.
        Libraries.PluginLibrary.Utilities.ResizeLastListViewColumn(lvwItems)
    End Sub
End Class
