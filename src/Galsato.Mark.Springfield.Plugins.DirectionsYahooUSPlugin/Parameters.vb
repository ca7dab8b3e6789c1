' Collects a description and a start and end address, each marked as US or Canada, and fetches
' driving directions for them from the Yahoo Maps print page. GetDirections builds the query URL,
' downloads the HTML and scrapes the start and finish addresses, the numbered steps, the travel
' time and the total distance into private fields that callers read through the read-only
' properties. A caller can prefill the inputs through the writable properties, whose setters push
' the values into the textboxes and radio buttons. The OK button needs a non-blank description and
' closes the dialog with OK only when GetDirections succeeds; otherwise the form stays open so the
' user can edit and retry.
Imports Galsato.Mark.Springfield.Libraries.PluginLibrary
Imports System.Text
Imports System.Web.HttpUtility
Imports System.Text.RegularExpressions

Partial Public Class Parameters

#Region " Constructor "

    ''' <summary>
    ''' Loads localized message text from the AppText resource embedded in this assembly; it is used
    ''' for the missing-description and bad-address message boxes.
    ''' </summary>
    Private textRes As Resources.ResourceManager = New Resources.ResourceManager("Galsato.Mark.Springfield.Plugins.DirectionsYahooUSPlugin.AppText", System.Reflection.Assembly.GetExecutingAssembly())

    ''' <summary>
    ''' AfterInitialize must run after InitializeComponent because it sets radio buttons that
    ''' InitializeComponent creates.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        AfterInitialize()

    End Sub

#End Region

    ' variables to hold these values passed in
    Private _description As String
    ''' <summary>
    ''' Input values from the caller; GetDirections overwrites them from the controls, and the
    ''' country fields hold "us" or "ca".
    ''' </summary>
    Private _fromAddress As String
    Private _fromCSZ As String
    Private _fromCountry As String
    Private _toAddress As String
    Private _toCSZ As String
    Private _toCountry As String

#Region " Return Values "

    ' variables to hold these values
    ' to be retrieved by the main plugin form.
    Private _startFrom As String
    ''' <summary>
    ''' Filled only by a GetDirections run that finds the route summary; otherwise they keep their
    ''' previous value, Nothing on a new form.
    ''' </summary>
    Private _arriveAt As String
    Private _distance As String
    Private _travelTime As String
    Private _drivingDirections As String

#End Region

#Region " Properties "

    Public Property Description() As String
        Get
            Return _description
        End Get
        Set(ByVal Value As String)
            _description = Value
            txtDescription.Text = Value
        End Set
    End Property

    Public Property FromAddress() As String
        Get
            Return _fromAddress
        End Get
        Set(ByVal Value As String)
            _fromAddress = Value
            txtFromAddress.Text = Value
        End Set
    End Property

    Public Property FromCSZ() As String
        Get
            Return _fromCSZ
        End Get
        Set(ByVal Value As String)
            _fromCSZ = Value
            txtFromCSZ.Text = Value
        End Set
    End Property

    Public Property FromCountry() As String
        Get
            Return _fromCountry
        End Get
        Set(ByVal Value As String)
            _fromCountry = Value
            ' The comparison is case-sensitive, so any value other than exactly "us", including
            ' Nothing or "US", selects Canada.
            If Value = "us" Then
                radFromUSA.Checked = True
            Else
                radFromCAN.Checked = True
            End If
        End Set
    End Property

    Public Property ToAddress() As String
        Get
            Return _toAddress
        End Get
        Set(ByVal Value As String)
            _toAddress = Value
            txtToAddress.Text = Value
        End Set
    End Property

    Public Property ToCSZ() As String
        Get
            Return _toCSZ
        End Get
        Set(ByVal Value As String)
            _toCSZ = Value
            txtToCSZ.Text = Value
        End Set
    End Property

    Public Property ToCountry() As String
        Get
            Return _toCountry
        End Get
        Set(ByVal Value As String)
            _toCountry = Value
            ' Same rule as FromCountry: only the exact value "us" selects the USA button.
            If Value = "us" Then
                radToUSA.Checked = True
            Else
                radToCanada.Checked = True
            End If
        End Set
    End Property

#Region " Return Values "

    Public ReadOnly Property StartFrom() As String
        Get
            Return _startFrom
        End Get
    End Property

    Public ReadOnly Property ArriveAt() As String
        Get
            Return _arriveAt
        End Get
    End Property

    Public ReadOnly Property Distance() As String
        Get
            Return _distance
        End Get
    End Property

    Public ReadOnly Property TravelTime() As String
        Get
            Return _travelTime
        End Get
    End Property

    Public ReadOnly Property DrivingDirections() As String
        Get
            Return _drivingDirections
        End Get
    End Property

#End Region

#End Region

    ''' <summary>
    ''' Sets the default country for both ends from the stored setting, falling back to "USA"; any
    ''' other stored value selects Canada. A later FromCountry or ToCountry assignment by the caller
    ''' overrides this default.
    ''' </summary>
    Private Sub AfterInitialize()
        Dim sDB As New SettingsDB
        Dim Country As String = sDB.GetSetting("Directions - Yahoo - US", "Country", "USA")
        If Country = "USA" Then
            radFromUSA.Checked = True
            radToUSA.Checked = True
        Else
            radFromCAN.Checked = True
            radToCanada.Checked = True
        End If
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles btnOK.Click

        ' The text is trimmed first, so a description made only of spaces counts as missing.
        _description = txtDescription.Text.Trim
        If _description.Length > 0 Then

            ' On failure GetDirections has already shown a message or written the log, so nothing
            ' more is done here and the dialog stays open.
            Dim GotIt As Boolean = GetDirections()
            If GotIt Then
                Me.DialogResult = Windows.Forms.DialogResult.OK
                Me.Close()
            End If
        Else
            MessageBox.Show(textRes.GetString("MSG_NO_DESC"), _
                Application.ProductName, MessageBoxButtons.OK, _
                MessageBoxIcon.Information)
            txtDescription.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Returns True only when the page contains the route summary marker and every step of the
    ''' parse completes. Any exception, for example from a Substring call when a marker is not
    ''' found, is caught, logged and turns into False.
    ''' </summary>
    Private Function GetDirections() As Boolean
        Dim NET As New Internet
        Dim OK As Boolean = False   'default to error

        Try

            ' variables to access the URL and results
            Dim sHTML As String, sResults As String
            Dim FromC, ToC, sURL As String
            ' variable for printing each step
            Dim sbStep As StringBuilder
            Dim sDistance As String
            Dim iCurPos, iMax As Integer
            Dim sStepRoad, sStepDistance As String
            Dim bOverviewPath As Boolean

            ' variables to hold the results
            Dim iTempPos, iTempEnd As Integer

            ' get the user's information from this form
            _fromAddress = txtFromAddress.Text.Trim
            _fromCSZ = txtFromCSZ.Text.Trim
            _toAddress = txtToAddress.Text.Trim
            _toCSZ = txtToCSZ.Text.Trim

            ' get the country
            If radFromUSA.Checked = True Then
                ' The two-letter code is stored for the caller, while the full country name is
                ' appended as the last part of each address in the query.
                _fromCountry = "us"
                FromC = "United States"
            Else
                _fromCountry = "ca"
                FromC = "Canada"
            End If
            If radToUSA.Checked = True Then
                _toCountry = "us"
                ToC = "United States"
            Else
                _toCountry = "ca"
                ToC = "Canada"
            End If

            ' put together the URL with the parameters
            sURL = "http://maps.yahoo.com/print?q1=" & _
                UrlEncode(_fromAddress) & "%2C+" & _
                UrlEncode(_fromCSZ) & "%2C+" & _
                FromC & "&q2=" & _
                UrlEncode(_toAddress) & "%2C+" & _
                UrlEncode(_toCSZ) & "%2C+" & _
                ToC

            ' URL is built, download it
            sHTML = NET.WebDownloadToString(sURL)

            ' return value of web page
            If sHTML.StartsWith("ERROR:") Then
                ' Downloaded text that begins with "ERROR:" is treated as a failed download: it is
                ' logged, no message box appears and OK stays False.
                LogFile.WriteLog("DirectionsYahooUS.Parameters.GetDirections", sHTML, True, True)
            Else
                ' no error
                If sHTML.IndexOf("id='ymapsum'") > 0 Then
                    ' parse the results

                    ' get the start and stop address beside START and FINISH
                    sbStep = New StringBuilder

                    ' "<address>" is 9 characters long, so the address text starts 9 past its tag.
                    ' For example, with the tag at 100 and "</address>" at 130, the result is the
                    ' 21 characters from 109 to 129. FINISH is searched from the START position,
                    ' so it must come after START in the page.
                    iCurPos = sHTML.IndexOf("class='ymapsf'")
                    iCurPos = sHTML.IndexOf(">START<", iCurPos)
                    iCurPos = sHTML.IndexOf("<address>", iCurPos)
                    iTempEnd = sHTML.IndexOf("</address>", iCurPos)
                    _startFrom = sHTML.Substring(iCurPos + 9, iTempEnd - iCurPos - 9).Trim
                    iCurPos = sHTML.IndexOf("class='ymapsf'", iCurPos)
                    iCurPos = sHTML.IndexOf(">FINISH<", iCurPos)
                    iCurPos = sHTML.IndexOf("<address>", iCurPos)
                    iTempEnd = sHTML.IndexOf("</address>", iCurPos)
                    _arriveAt = sHTML.Substring(iCurPos + 9, iTempEnd - iCurPos - 9).Trim

                    ' the steps end at the footnotes
                    iMax = sHTML.IndexOf("class=""ymapftnotes""", iCurPos)
                    ' Each pass takes whichever comes first after the current position: a normal
                    ' step cell (dd_col_p) or an overview-path cell (dd_sne_pt). bOverviewPath
                    ' records which one was found. If the footnote marker is missing, iMax is -1
                    ' and the loop ends after its first pass with no steps.
                    Do
                        iTempPos = sHTML.IndexOf("class=""dd_col_p"">", iCurPos + 1)
                        iTempEnd = sHTML.IndexOf("class=""dd_sne_pt"">", iCurPos + 1)
                        If iTempEnd <> -1 Then
                            ' Example: dd_col_p at 500 and dd_sne_pt at 450 gives 450 and an
                            ' overview step; if dd_sne_pt is absent (-1), the normal step is used.
                            If iTempPos = -1 OrElse iTempEnd < iTempPos Then
                                iTempPos = iTempEnd
                                bOverviewPath = True
                            Else
                                bOverviewPath = False
                            End If
                        Else
                            bOverviewPath = False
                        End If
                        iCurPos = iTempPos

                        ' now see if we got the prior one before calculating ending distance
                        If iCurPos > -1 AndAlso iCurPos < iMax Then
                            ' then get the length (distance) from between the classes
                            iCurPos = sHTML.IndexOf(">", iCurPos + 1)
                            iTempPos = sHTML.IndexOf("</div>", iCurPos + 1)
                            ' The step number is the text between the cell's closing ">" and the
                            ' next "</div>".
                            sStepDistance = sHTML.Substring(iCurPos + 1, iTempPos - iCurPos - 1).Trim

                            ' get the overview path "street name"
                            If bOverviewPath Then
                                ' The road text is in a different cell for each kind of step, and
                                ' both searches start after the step number's "</div>".
                                iCurPos = sHTML.IndexOf("class=""dd_sne_txt"">", iTempPos + 1)
                            Else
                                iCurPos = sHTML.IndexOf("class=""dd_col_m"">", iTempPos + 1)
                            End If
                            iCurPos = sHTML.IndexOf(">", iCurPos + 1)
                            iTempPos = sHTML.IndexOf("</div>", iCurPos + 1)
                            ' Tags are stripped before decoding. Decoding first would turn an
                            ' encoded "&lt;" into a real tag, and the regex would then remove it.
                            sStepRoad = HtmlDecode(Regex.Replace(sHTML.Substring(iCurPos + 1, iTempPos - iCurPos - 1).Trim, "<(.|\n)*?>", String.Empty))
                            ' get the distance between
                            iCurPos = sHTML.IndexOf("class=""dd_col_d""", iTempPos + 1)
                            ' The distance cell is optional. When it is absent, iCurPos moves to
                            ' the end of the road text so the next search continues from there and
                            ' the loop test sees a valid position.
                            If iCurPos <> -1 Then
                                iCurPos = sHTML.IndexOf(">", iCurPos + 1)
                                iTempPos = sHTML.IndexOf("</div>", iCurPos + 1)
                                ' "<b>" tags are removed before "&lt;" and "&gt;" are decoded, for
                                ' the same reason as above.
                                sDistance = " - " + sHTML.Substring(iCurPos + 1, iTempPos - iCurPos - 1).Trim.Replace("<b>", "").Replace("</b>", "").Replace("&lt;", "<").Replace("&gt;", ">")
                                ' A cell holding only a non-breaking space yields no " - " suffix.
                                If sDistance = " - &nbsp;" Then
                                    sDistance = ""
                                End If
                            Else
                                sDistance = ""
                                iCurPos = iTempPos
                            End If
                            ' For example, step "1.", road "Main St" and distance "0.3 mi" give
                            ' "1. Main St - 0.3 mi" followed by a blank line.
                            sbStep.Append(sStepDistance & " " & sStepRoad & sDistance & vbCrLf & vbCrLf)
                        End If
                    Loop Until iCurPos = -1 OrElse iCurPos >= iMax

                    _drivingDirections = sbStep.ToString

                    ' get the travel time and the distance
                    iCurPos = sHTML.IndexOf("class=""ymapftnotes""", iTempPos + 1)
                    ' Searches the footnotes starting after the last parsed step. Travel time is
                    ' the text between the first ":" and the next ","; the distance runs from the
                    ' following ":" to the next "<", with tabs turned into spaces. For example,
                    ' ">Time: 1 hr 5 mins, Distance: 60 miles<" gives "1 hr 5 mins" and "60
                    ' miles".
                    iCurPos = sHTML.IndexOf(">", iCurPos)
                    iCurPos = sHTML.IndexOf(":", iCurPos)
                    iTempPos = sHTML.IndexOf(",", iCurPos + 1)
                    _travelTime = sHTML.Substring(iCurPos + 1, iTempPos - iCurPos - 1).Trim

                    iCurPos = sHTML.IndexOf(":", iTempPos)
                    iTempPos = sHTML.IndexOf("<", iCurPos)
                    _distance = sHTML.Substring(iCurPos + 1, iTempPos - iCurPos - 1).Trim.Replace(vbTab, " ")
                    ' successful download
                    OK = True

                Else
                    ' Without a summary, a warning icon marks a page message. The first table cell
                    ' after it is shown with "<br>" turned into line breaks and the listed markup
                    ' removed; "+ 4" skips the "<td>" tag. With no warning icon, the generic
                    ' bad-address text is shown instead.
                    iCurPos = sHTML.IndexOf("iwarn.gif")
                    If iCurPos > -1 Then
                        iCurPos = sHTML.IndexOf("<td>", iCurPos + 1)
                        iTempPos = sHTML.IndexOf("</td>", iCurPos + 1)
                        sResults = sHTML.Substring(iCurPos + 4, iTempPos - iCurPos - 4).Replace("<br>", vbCrLf).Replace("<em class=""ymaperrmsg"">", "").Replace("</em>", "").Replace("<b>", "").Replace("</b>", "").Replace("</td>", "").Replace("</tr>", "").Replace("<nobr>", "").Replace("</nobr>", "")
                        MessageBox.Show(sResults, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Else
                        MessageBox.Show(textRes.GetString("MSG_BAD_ADDRESS"), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                End If
            End If


        Catch ex As Exception

            ' Only the exception message is logged; the user sees no message box and the method
            ' returns False.
            LogFile.WriteLog("DirectionsYahooUS.Parameters.GetDirections", ex.Message, True, True)

        End Try

        Return OK

    End Function

    Private Sub btnCancel_Click(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles btnCancel.Click

        ' The Cancel result tells the caller to ignore the return-value properties.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()

    End Sub

End Class
