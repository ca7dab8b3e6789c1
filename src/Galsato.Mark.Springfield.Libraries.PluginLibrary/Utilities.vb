' Shared helpers for other code: formatting a DateTime as an iCalendar-style timestamp, making a
' string usable as a file or folder name, finding a text file's encoding from its byte-order mark,
' removing line breaks and tabs, widening a ListView's last column, and choosing an unused file
' name. The methods are independent and keep no shared state. Several catch their own errors and
' return a fallback value instead of throwing.
Imports System.IO
Imports System.Text

Public Class Utilities
    ''' <summary>
    ''' Builds yyyyMMddTHHmmss from the DateTime fields as given, with no time-zone conversion and
    ''' no trailing Z. The year is not padded; month 3 becomes "03".
    ''' </summary>
    Public Shared Function ConvertToiCalDateTime(ByVal DateToConvert As DateTime) As String
        Dim iCalDateTime As String = ""
        Try
            iCalDateTime = DateToConvert.Year.ToString
            iCalDateTime &= DateToConvert.Month.ToString.PadLeft(2, "0")
            iCalDateTime &= DateToConvert.Day.ToString.PadLeft(2, "0")
            iCalDateTime &= "T"
            iCalDateTime &= DateToConvert.Hour.ToString.PadLeft(2, "0")
            iCalDateTime &= DateToConvert.Minute.ToString.PadLeft(2, "0")
            iCalDateTime &= DateToConvert.Second.ToString.PadLeft(2, "0")
        Catch ex As Exception
            Galsato.Mark.Springfield.Libraries.PluginLibrary.LogFile.WriteLog("Utilities.ConvertToiCalDateTime", ex.Message, True, True)
        End Try
        Return iCalDateTime
    End Function

    ''' <summary>
    ''' Returns "" for empty or whitespace-only input, and also for any exception, such as a null
    ''' Name, after showing the message in a message box.
    ''' </summary>
    Public Shared Function MakeValidFileSystemName(ByVal Name As String, ByVal AllowDirectorySeparators As Boolean) As String
        Try
            If Name.Trim.Length > 0 Then
                Dim returnVal As String = Name
                Dim invalidchar As String = "<>:*?/|""" ' Windows
                If AllowDirectorySeparators = False Then invalidchar &= "\" ' Directory separator only if not allowed.
                ' Control characters 0 to 31 are added to the set of characters to replace.
                For i As Integer = 0 To 31
                    invalidchar &= System.Convert.ToChar(i).ToString() ' 0-31 illegal
                Next
                Dim invalidreplstring As String = invalidchar & "1234567890[];=,^*?"
                Dim invalid() As Char = invalidchar.ToCharArray()
                Dim invalidrep As Char() = invalidchar.ToCharArray()
                ' Applied filters
                Dim pos As Integer = returnVal.Substring(0, 1).IndexOfAny(invalidrep)
                If pos <> -1 Then
                    returnVal = "_" & returnVal.Substring(1)
                End If
                ' Replaces one invalid character per pass with an underscore until none are left,
                ' so "a:b|c" becomes "a_b_c".
                Do
                    pos = returnVal.IndexOfAny(invalid) ' Avoid illegal chars
                    If pos <> -1 Then
                        returnVal = returnVal.Substring(0, pos) & "_" & returnVal.Substring(pos + 1)
                    End If
                Loop Until pos = -1
                ' Removes trailing dots and spaces but always keeps at least one character, so
                ' "name. ." becomes "name" and "." stays ".".
                While returnVal.Length > 1 AndAlso (returnVal.EndsWith(".") OrElse returnVal.EndsWith(" "))
                    returnVal = returnVal.Substring(0, returnVal.Length - 1) 'Trailing characters removal
                End While
                Return returnVal
            Else
                Return ""
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Checks each candidate's preamble against the file's first bytes in list order and returns
    ''' the first match. ISO-8859-1 has an empty preamble, so it matches whenever the earlier ones
    ''' fail. Encoding.Default is returned only when no candidate was chosen, for example when
    ''' reading raises an IOException.
    ''' </summary>
    Public Shared Function GetFileEncoding(ByVal FileName As String) As System.Text.Encoding
        Dim fp As New IO.FileInfo(FileName)
        Dim encFound As Encoding = Nothing
        '  Open the file
        Dim fs As FileStream = Nothing
        Try
            fs = fp.OpenRead()
            '  This is a list of encodings that this routine will check.
            '  This array can be expanded to include other encodings.
            Dim encodingToCheck As Encoding() = {Encoding.BigEndianUnicode, Encoding.Unicode, Encoding.UTF8, Encoding.GetEncoding("ISO-8859-1")}
            '  Loop through each encoding...wile the encoding is not found.
            Dim i As Integer = 0
            Do While encFound Is Nothing AndAlso i < encodingToCheck.Length
                ' Rewinds so each candidate is compared from the first byte. At end of file
                ' ReadByte returns -1, which never equals a preamble byte.
                fs.Position = 0
                Dim preamble As Byte() = encodingToCheck(i).GetPreamble()
                Dim ValidPreamble As Boolean = True
                Dim j As Integer = 0
                While ValidPreamble AndAlso j < preamble.Length
                    ValidPreamble = preamble(j) = fs.ReadByte
                    j += 1
                End While
                If ValidPreamble Then encFound = encodingToCheck(i)
                i += 1
            Loop
        Catch ex As IOException
        Finally
            If fs IsNot Nothing Then fs.Close()
        End Try
        '  If encoding was not found and leave Encoding.Default
        If encFound Is Nothing Then encFound = Encoding.Default
        Return encFound
    End Function

    Public Shared Function RemoveSpecialChars(ByVal InputString As String) As String
        Dim strReturn As String = InputString.Replace(ControlChars.Cr, "").Replace(ControlChars.Lf, "").Replace(ControlChars.Tab, "").Replace(ControlChars.CrLf, "").Trim
        Return strReturn
    End Function

    ''' <summary>
    ''' Widens or narrows the last column so all columns fill the client width, minus a 4-pixel
    ''' margin. For example, with a client width of 500 and columns of 100, 150 and 200, Diff is 46
    ''' and the last column becomes 246. Any error is ignored.
    ''' </summary>
    Public Shared Sub ResizeLastListViewColumn(ByVal ListViewToResize As ListView)
        Try
            Dim ColTotalWidth As Integer = 0
            If ListViewToResize.Columns.Count > 0 Then
                For Each col As ColumnHeader In ListViewToResize.Columns
                    ColTotalWidth += col.Width
                Next
                Dim ListWidth As Integer = ListViewToResize.ClientSize.Width
                Dim Diff As Integer = ListWidth - ColTotalWidth - 4
                Dim LastColWidth As Integer = ListViewToResize.Columns.Item(ListViewToResize.Columns.Count - 1).Width
                ' If the change would make the width zero or negative, the column is set to 0
                ' instead.
                If LastColWidth + Diff > 0 Then
                    ListViewToResize.Columns.Item(ListViewToResize.Columns.Count - 1).Width += Diff
                Else
                    ListViewToResize.Columns.Item(ListViewToResize.Columns.Count - 1).Width = 0
                End If
            End If
        Catch ex As Exception
            'Ignore errors
        End Try
    End Sub

    ''' <summary>
    ''' While the name exists, tries "_1", "_2" and so on before the extension, so "song.mp3"
    ''' becomes "song_1.mp3". On any error the input name is returned unchanged.
    ''' </summary>
    Public Shared Function MakeUniqueFileName(ByVal InFileName As String) As String
        Dim strReturnFileName As String = InFileName
        Try
            Dim iCount As Integer = 0
            Dim ExtensionPeriod As Integer = InFileName.LastIndexOf(".")
            ' A period before the last directory separator is part of a folder name, not the start
            ' of an extension.
            If ExtensionPeriod < InFileName.LastIndexOfAny(New Char() {Path.DirectorySeparatorChar, Path.AltDirectorySeparatorChar}) Then ExtensionPeriod = -1
            Dim FileNameWithoutExt As String = InFileName.Substring(0, ExtensionPeriod)
            Dim FileExtension As String = InFileName.Substring(ExtensionPeriod + 1)
            While File.Exists(strReturnFileName)
                iCount += 1
                strReturnFileName = FileNameWithoutExt & "_" & iCount.ToString & "." & FileExtension
            End While
        Catch ex As Exception
            strReturnFileName = InFileName
        End Try
        Return strReturnFileName
    End Function
End Class
