' Shows a dialog in which the user picks a city from a list read off a web page. The constructor
' runs AfterInitialize, which calls CityList to download and parse the page, then binds the combo
' box to a table whose first row is a "[Select City]" placeholder with an empty code. OK closes
' the dialog only once a real city is chosen, after which the caller reads City and CityCode.
Imports System.Text
Imports System.Web
Imports Galsato.Mark.Springfield.Libraries.PluginLibrary

Public Class SearchParameters

    Private textRes As Resources.ResourceManager = New Resources.ResourceManager("Galsato.Mark.Springfield.Plugins.MoviesTributePlugin.AppText", Reflection.Assembly.GetExecutingAssembly())
    Private loading As Boolean = False

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        AfterInitialize()
    End Sub

    ''' <summary>
    ''' Index 0 is the placeholder, so before a choice this returns "[Select City]". With no rows
    ''' bound the index is -1 and it returns an empty string.
    ''' </summary>
    Public ReadOnly Property City() As String
        Get
            If cboCity.SelectedIndex > -1 Then
                Return cboCity.Text
            Else
                Return ""
            End If
        End Get
    End Property

    Public ReadOnly Property CityCode() As String
        Get
            If cboCity.SelectedIndex > -1 Then
                Return cboCity.SelectedValue.ToString
            Else
                Return ""
            End If
        End Get
    End Property

    Private Sub AfterInitialize()
        Dim strCityList() As String
        Dim strCities() As String
        Dim strCodes() As String
        Dim dtCities As DataTable
        Dim intLoop As Int32

        loading = True

        strCityList = CityList()
        ' The combo is filled only when CityList found at least one city. Names and codes are
        ' split on "|" and paired by position, so both strings must list the same count in the
        ' same order.
        If strCityList.GetUpperBound(0) > 0 AndAlso strCityList(0).Length > 0 Then
            strCities = strCityList(0).Split(New Char() {"|"c})
            strCodes = strCityList(1).Split(New Char() {"|"c})

            dtCities = New DataTable
            dtCities.Columns.Add(New DataColumn("city", Type.GetType("System.String")))
            dtCities.Columns.Add(New DataColumn("code", Type.GetType("System.String")))

            dtCities.Rows.Add(New String() {"[Select City]", ""})
            For intLoop = 0 To strCities.GetUpperBound(0)
                dtCities.Rows.Add(New String() {strCities(intLoop), strCodes(intLoop)})
            Next

            cboCity.DataSource = dtCities
            cboCity.DisplayMember = "city"
            cboCity.ValueMember = "code"
        End If

        loading = False
    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim doClose As Boolean = False

        ' Index 0 is the placeholder and -1 means no rows, so both keep the dialog open with a
        ' message; setting the flag skips the close below.
        If cboCity.SelectedIndex < 1 Then
            doClose = True
            MessageBox.Show(textRes.GetString("ERR_NO_CITY"), Application.ProductName, Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Information)
            cboCity.Focus()
        End If

        If Not doClose Then
            Me.DialogResult = DialogResult.OK
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Returns two strings: the city names joined by "|" and their codes joined in the same order.
    ''' Options value="A"&gt;One and value="B"&gt;Two give {"One|Two", "A|B"}. A download error, a
    ''' missing list or any exception is logged and gives {"", ""}.
    ''' </summary>
    Public Function CityList() As String()
        Dim thisInternet As Internet = New Internet
        Dim strCityCodes As StringBuilder = New StringBuilder
        Dim strCities As StringBuilder = New StringBuilder
        Dim strHTML As String
        Dim strURL As String
        Dim intIndexStart As Int32
        Dim strCityCode As String
        Dim strCityName As String

        Try
            strURL = "http://www.tribute.ca/st.aspx?by_city="
            strHTML = thisInternet.WebDownloadToString(strURL)

            If Not strHTML.StartsWith("ERROR:") Then
                intIndexStart = strHTML.IndexOf("<select  id=""city""")
                If intIndexStart > -1 Then
                    strHTML = strHTML.Substring(intIndexStart)
                    intIndexStart = strHTML.IndexOf("</select>")
                    ' Ending the text at the closing tag keeps the loop inside this list. If the
                    ' tag is missing, Substring throws and the Catch returns the empty pair.
                    strHTML = strHTML.Substring(0, intIndexStart)

                    Do
                        intIndexStart = strHTML.IndexOf("<option value=")
                        If intIndexStart > -1 Then
                            ' Each pass cuts the text past the option just read, so the next
                            ' search finds the following one. The code is the quoted value, and
                            ' the name runs from the tag's '>' to the next '</'.
                            strHTML = strHTML.Substring(strHTML.IndexOf("=""", intIndexStart) + 2)
                            strCityCode = strHTML.Substring(0, strHTML.IndexOf("""")).Trim
                            strHTML = strHTML.Substring(strHTML.IndexOf(">") + 1)
                            strCityName = strHTML.Substring(0, strHTML.IndexOf("</")).Trim

                            ' Options with an empty value are skipped. The leading "|" on every
                            ' entry is dropped by Substring(1) below.
                            If strCityCode.Length > 0 Then
                                strCityCodes.Append("|" & strCityCode)
                                strCities.Append("|" & HttpUtility.HtmlDecode(strCityName))
                            End If
                        End If
                    Loop Until intIndexStart = -1
                End If
            Else
                LogFile.WriteLog("ShowtimesTribute.CityList", "Web Download Error:" & vbCrLf & strHTML, True, True)
            End If

            If strCityCodes.Length > 0 Then
                Return New String() {strCities.ToString.Substring(1), strCityCodes.ToString.Substring(1)}
            Else
                Return New String() {"", ""}
            End If
        Catch ex As Exception
            LogFile.WriteLog("ShowtimesTribute.SearchParameters.CanadaMovieCitySearch", ex.Message, True, True)
            Return New String() {"", ""}
        End Try

    End Function

End Class
