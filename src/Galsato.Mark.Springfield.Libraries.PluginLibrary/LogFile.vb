' Appends timestamped entries to a per-user log file named after the product, and can also show
' the same text in a message box. Both overloads end in the four-argument WriteLog. Before each
' write, the file is rotated once it grows past a size limit.
Imports System.IO
Imports System.Text
Imports System.Windows.Forms

Public Class LogFile

    ''' <summary>
    ''' Logs an error without a message box.
    ''' </summary>
    Public Shared Sub WriteLog(ByVal Location As String, ByVal LogText As String)
        ' Shortcut overload: the entry is flagged as an error, and no message box is shown.
        WriteLog(Location, LogText, True, False)
    End Sub

    Public Shared Sub WriteLog(ByVal Location As String, ByVal LogText As String, ByVal IsError As Boolean, ByVal DisplayMessageBox As Boolean)

        ' The current log and the rotated "_old.log" share Application.UserAppDataPath. At most
        ' these two files exist at once.
        Dim LogFile As String = Application.UserAppDataPath & "\" & Application.ProductName & ".log"
        Dim wr As StreamWriter

        If File.Exists(LogFile) Then
            Try
                Dim fi As New FileInfo(LogFile)
                ' Past 50000 bytes the log is moved to "_old.log", replacing any earlier one, so
                ' the next entry starts a fresh file. A failed rotation is ignored, and the entry
                ' is then appended to the oversized file.
                If fi.Length > 50000 Then
                    Dim OldLog As String = Application.UserAppDataPath & "\" & Application.ProductName & "_old.log"
                    If File.Exists(OldLog) = True Then File.Delete(OldLog)
                    File.Move(LogFile, OldLog)
                End If
            Catch
            End Try
        End If

        ' This call is outside the Try, so if the log cannot be opened the exception reaches the
        ' caller and nothing is shown or written.
        wr = New StreamWriter(LogFile, True)

        Try

            Dim sText As New System.Text.StringBuilder
            sText.Append("Date/Time: " & Date.Now.ToShortDateString & ":" & Date.Now.ToShortTimeString & vbCrLf)
            sText.Append("Module:    " & Location & vbCrLf)
            sText.Append("Message:   " & LogText & vbCrLf)


            ' The message box is modal and appears before the entry is written. The log line is
            ' written only after the user dismisses it.
            If DisplayMessageBox Then
                If IsError Then
                    MessageBox.Show(sText.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                Else
                    MessageBox.Show(sText.ToString, "Message", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
                End If
            End If

            wr.WriteLine()
            ' Each entry starts with a blank line. Error entries put "** ERROR ** " in front of
            ' the Date/Time line.
            If IsError Then wr.Write("** ERROR ** ")
            wr.WriteLine(sText.ToString)
        Catch
            'fail silently
        Finally
            wr.Close()
        End Try
    End Sub

    Public Shared Sub WriteDebugLog(ByVal LogText As String)


    End Sub

End Class
