Imports System.IO
Imports System.Net
Imports Microsoft.Win32

''' <summary>
''' Class Internet
''' </summary>
''' <remarks>Contains code for retrieving files and web pages from the Internet.</remarks>
Public Class Internet

    ''' <summary>
    ''' Controls whether the progress can be cancelled, or not.
    ''' </summary>
    ''' <remarks>True means you want the progress to be (soft) cancelled; False means you don't want to cancel it (or, you want to reset the progress cancelled functionality).</remarks>
    Public Property ProgressCancelled() As Boolean = False

    ''' <summary>
    ''' Sets up the Proxy information, if informed in the Settings.
    ''' </summary>
    ''' <remarks>This procedure should be the first to run before any Internet access is made.</remarks>
    Public Shared Sub SetupProxy()
        Dim settingsdb As New SettingsDB()
        ' This is outside the Try, so a stored value other than true or false throws to the
        ' caller.
        Dim UseProxy As Boolean = Boolean.Parse(settingsdb.GetSetting("Proxy", "ProxyUsed", "false"))

        ' Is the user using the Proxy?
        If UseProxy Then
            Try
                ' Setup the proxy information.
                Dim proxyAddress As String = settingsdb.GetSetting("Proxy", "ProxyAddress", "")
                Dim proxyPort As Integer = Integer.Parse(settingsdb.GetSetting("Proxy", "ProxyPort", "0"))
                Dim proxyUser As String = settingsdb.GetSetting("Proxy", "ProxyUserName", "")
                Dim proxyPassword As String = settingsdb.GetSetting("Proxy", "ProxyPassword", "")
                Dim ProxyCredential As New System.Net.NetworkCredential(proxyUser, proxyPassword)
                Dim MyProxy As New System.Net.WebProxy(proxyAddress, proxyPort)

                MyProxy.Credentials = ProxyCredential
                ' DefaultWebProxy is process-wide, so every WebRequest created after this uses
                ' this proxy until something replaces it.
                System.Net.WebRequest.DefaultWebProxy = MyProxy

            Catch ex As Exception
                ' The error is only shown, not rethrown, so the caller continues without this
                ' proxy.
                MessageBox.Show(ex.Message, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Occurs when the download is started.
    ''' </summary>
    ''' <remarks>Parameter FileSize is the total size of this file in bytes.</remarks>
    Public Event DownloadStarted(ByVal FileSize As Integer)

    ''' <summary>
    ''' Occurs when download is proceeding.
    ''' </summary>
    ''' <remarks>Parameter Progress is the current download position in bytes to help you keep track of where you are in the download and display that information to the user.</remarks>
    Public Event DownloadProceeding(ByVal Progress As Integer)

    ''' <summary>
    ''' Downloads a file from the given Web URL to the given Local File.
    ''' </summary>
    ''' <param name="WebURL">The URL where the remote file is.</param>
    ''' <param name="LocalFile">The local file to save the data downloaded from the remote file.</param>
    ''' <returns>OK if successful; otherwise, returns a null (Nothing) string.</returns>
    Public Function WebDownloadToFile(ByVal WebURL As String, ByVal LocalFile As String) As String
        Const cbBufferSize As Integer = 1024
        Dim bWriteData(cbBufferSize - 1) As Byte
        Dim iSize As Integer
        Dim fileDirectory As String = ""
        Dim result As String = Nothing

        Try
            SetupProxy()

            ' The flag is never reset here, so once it is set, later calls return Nothing
            ' until the caller sets it back to False.
            If Not _ProgressCancelled Then
                ' Open a connection
                Dim objRequest As WebRequest = HttpWebRequest.Create(WebURL)
                Dim objResponse As WebResponse = objRequest.GetResponse
                ' Stream the file to the hard drive
                Dim objStream As Stream = objResponse.GetResponseStream
                ' ContentLength is -1 when the server sends no length; no progress events are
                ' then raised, and a length above Integer.MaxValue makes CInt throw.
                Dim FileSize As Integer = CInt(objResponse.ContentLength)
                ' Only backslashes count as separators; with none, no folder is created and
                ' the file goes to the current directory.
                Dim FilePart As Integer = LocalFile.LastIndexOf("\")

                If FilePart > -1 Then
                    fileDirectory = LocalFile.Substring(0, FilePart)

                    ' Create the folder first.
                    If Not Directory.Exists(fileDirectory) Then
                        Directory.CreateDirectory(fileDirectory)
                    End If
                End If

                RaiseEvent DownloadStarted(FileSize)

                ' Keeps track of the download progress as we go.
                Dim iDownloadedSize As Integer = 0
                ' File.Create overwrites any existing file at this path.
                Dim myFileStream As Stream = File.Create(LocalFile)
                Try

                    ' It writes chunk per chunk of the file to disk until it is up and complete, unless we cancel.
                    Do While Not _ProgressCancelled
                        ' Read the bytes from the URL
                        iSize = objStream.Read(bWriteData, 0, cbBufferSize)

                        ' If there are no more bytes to read, then break out of the loop.
                        If iSize <= 0 Then
                            Exit Do
                        End If

                        ' Write the data we download.
                        myFileStream.Write(bWriteData, 0, iSize)

                        ' Update the size as we download the various chunks of the file.
                        iDownloadedSize += iSize

                        If iDownloadedSize < FileSize Then
                            ' Raise the event only if we haven't downloaded everything, otherwise there will be one event too many as we wrap up the operation.
                            RaiseEvent DownloadProceeding(iDownloadedSize)
                        End If
                    Loop

                Finally
                    ' Close our file stream
                    objStream.Close()
                    myFileStream.Close()
                    objResponse.Close()
                End Try

                ' The result is "OK" only when the loop ended at end of stream; a cancelled
                ' download leaves the partial file and returns Nothing.
                If Not _ProgressCancelled Then
                    result = "OK"
                End If
            End If

        Catch ex As Exception
            ' Every failure returns Nothing, so callers can detect success only by the "OK"
            ' string.
            LogFile.WriteLog("PluginLibrary.Internet.WebDownloadToFile", ex.Message, True, True)
        End Try

        ' Everything went fine.
        Return result
    End Function

    ''' <summary>
    ''' Download the given Web URL as a text string, usually an entire file.
    ''' </summary>
    ''' <param name="WebURL">The Web URL to be downloaded.</param>
    ''' <returns>Returns the text string for the URL.</returns>
    Public Function WebDownloadToString(ByVal WebURL As String) As String
        ' Code was originally found at http://stackoverflow.com/questions/1586040/http-webrequest-to-string
        Try
            SetupProxy()

            ' Get the request.
            Dim request As HttpWebRequest = CType(HttpWebRequest.Create(WebURL), HttpWebRequest)
            Dim response As HttpWebResponse = CType(request.GetResponse(), HttpWebResponse)
            Dim dataStream As Stream = response.GetResponseStream()

            ' Open the stream using a StreamReader for easy access.
            Dim reader As New StreamReader(dataStream, System.Text.Encoding.UTF8)
            ' Read the content as string
            Dim Html As String = reader.ReadToEnd()
            reader.Close()
            response.Close()
            ' The comparison below is case-sensitive, so a page declaring "utf-8" in lower
            ' case is still fetched a second time.
            Dim WebCharSet As String = "UTF-8"

            ' Some pages do not use UTF-8 as their encoding type, so let's see if this one does.
            Dim pos As Integer = Html.LastIndexOf("content=", Math.Max(Html.IndexOf("charset="), 0))

            ' The last "content=" before the first "charset=" in the text is used, and a
            ' match at index 0 is ignored.
            If pos > 0 Then
                Dim epos As Integer = Html.IndexOf("""", pos + 9)

                If epos > 0 Then
                    ' For content="text/html; charset=iso-8859-1", pos + 9 skips content=" and
                    ' Token becomes text/html; charset=iso-8859-1, giving WebCharSet
                    ' iso-8859-1.
                    Dim Token As String = Html.Substring(pos + 9, epos - (pos + 9))
                    pos = Token.IndexOf("charset=")

                    If pos > 0 Then
                        pos += 8
                        epos = Token.IndexOf(";", pos)
                        If epos > 0 Then
                            WebCharSet = Token.Substring(pos, epos - pos)

                        Else
                            WebCharSet = Token.Substring(pos)
                        End If
                    End If
                End If
            End If

            ' Do we need to read with another encoding type?
            If WebCharSet <> "UTF-8" Then
                ' Yes, get the request anew.
                request = CType(HttpWebRequest.Create(WebURL), HttpWebRequest)
                ' The page is requested a second time, so two round trips are made.
                response = CType(request.GetResponse(), HttpWebResponse)
                ' Read the content as string using the actual encoding page found on the HTML.
                dataStream = response.GetResponseStream()
                ' An unknown charset name makes GetEncoding throw, and the Catch returns an
                ' empty string.
                reader = New StreamReader(dataStream, System.Text.Encoding.GetEncoding(WebCharSet))
                Html = reader.ReadToEnd()
                reader.Close()
                response.Close()
            End If

            Return Html
        Catch ex As Exception
            ' Failures return "ERROR:" followed by the reason, which the callers test for.
            Return "ERROR:" & ex.Message
        End Try
    End Function

    ''' <summary>
    ''' Download the given Web URL as a text string (usually an entire file), but wait while doing something else to avoid the GUI to freeze.
    ''' </summary>
    ''' <param name="WebURL">The Web URL to be downloaded.</param>
    ''' <returns>Returns the text string for the URL.</returns>
    Public Function WebDownloadToStringAsync(ByVal WebURL As String) As String
        ' These fields are shared by the instance, so calls must not overlap on one instance.
        downloadComplete = False
        downloadData = ""

        ' Prepare the web page we will be asynchronously downloading
        Dim thecallback As New AsyncCallback(AddressOf DownloadResponse)

        ' Create the http request
        SetupProxy()

        Dim theRequest As HttpWebRequest = CType(HttpWebRequest.Create(WebURL), HttpWebRequest)

        ' Proceed with the download
        Dim async As System.IAsyncResult = theRequest.BeginGetResponse(thecallback, theRequest)

        ' Wait until the download is done
        Do
            ' DoEvents lets the window process messages, so event handlers can run while this
            ' call is still waiting.
            Application.DoEvents()

            ' Polling every 150 ms can delay the return by up to that long after the callback
            ' finishes.
            Threading.Thread.Sleep(150)
        Loop While Not downloadComplete

        ' Return the downloaded data
        Return downloadData
    End Function

    Private downloadComplete As Boolean
    Private downloadData As String

    ''' <summary>
    ''' Callback of the download async.
    ''' </summary>
    ''' <param name="ar">The IAsyncResult object.</param>
    Private Sub DownloadResponse(ByVal ar As IAsyncResult)
        Try
            ' Get the information about the request/response
            Dim req As WebRequest = DirectCast(ar.AsyncState, WebRequest)
            ' This runs on a thread-pool thread; EndGetResponse raises any request failure
            ' here.
            Dim resp As WebResponse = req.EndGetResponse(ar)
            Dim responseStream As Stream = resp.GetResponseStream()
            ' No encoding is given, so the reader uses a byte order mark or else UTF-8; the
            ' page charset is not checked.
            Dim reader As StreamReader = New StreamReader(responseStream)

            ' Read the data in Text
            Dim data As String = reader.ReadToEnd()
            reader.Close()
            resp.Close()

            downloadData = data

        Catch ex As Exception
            ' On failure downloadData stays empty, so the waiting call returns an empty
            ' string.
            MessageBox.Show(ex.Message, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)

        Finally
            ' Set in Finally so the waiting loop always ends, even when the request fails.
            downloadComplete = True
        End Try
    End Sub
End Class
