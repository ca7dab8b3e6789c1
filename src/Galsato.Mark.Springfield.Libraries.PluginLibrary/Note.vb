' Stores text notes on a device-style drive layout and reads them back. Notes go under "Notes\",
' optionally inside a product-named folder, as files with an XML header line and a TITLE line.
' When the "NoteLocation" setting is "C", they go instead under "Contacts\<product>\" as vCards
' whose "ORG:" lines carry the body. A note body over 3800 UTF-8 bytes becomes a folder of "Page
' N.txt" files, each linking to the next. GetNoteList marks such folders as multipart, and
' GetEntireNoteText joins their pages again. Every method reads the "Notes Library" settings
' itself, so writers, listers, readers and deleters build matching paths only while those settings
' stay unchanged between calls.
Imports System
Imports System.IO
Imports System.Text
Imports System.Windows.Forms
Imports System.Data
Imports Microsoft.Win32

Public Class Note


    ''' <summary>
    ''' Convenience overload: never overwrites an existing note, and uses the title as the file or
    ''' folder name.
    ''' </summary>
    Public Shared Function TransferNoteToiPod(ByVal iPodDriveLetter As String, ByVal Title As String, ByVal Body As String, _
                                              ByVal NoteDir As String) As String
        Return TransferNoteToiPod(iPodDriveLetter, Title, Body, NoteDir, False, Title)
    End Function

    ''' <summary>
    ''' Returns the written .txt path for a short note, the page folder path with a trailing
    ''' backslash for a multipart note, or the .vcf path in contact mode. It returns "" when the
    ''' first write fails.
    ''' </summary>
    Public Shared Function TransferNoteToiPod(ByVal iPodDriveLetter As String, ByVal Title As String, ByVal Body As String, _
                                              ByVal NoteDir As String, ByVal OverwriteDuplicate As Boolean, _
                                              ByVal FilePrefix As String) As String

        Dim sFile As String
        Dim sPath As String

        Dim cSettingsDB As New SettingsDB
        NoteDir = Utilities.MakeValidFileSystemName(NoteDir, True)
        ' Any "NoteLocation" value other than "C", including the default "N", takes the plain-file
        ' route below.
        Dim sNoteLocation As String = cSettingsDB.GetSetting("Notes Library", "NoteLocation", "N")

        Dim IncludeAppFolder As Boolean = Convert.ToBoolean(cSettingsDB.GetSetting("Notes Library", "IncludeAppFolder", "False"))

        If sNoteLocation = "C" Then
            ' Contact mode ignores OverwriteDuplicate, and an existing .vcf with the same name is
            ' replaced. The "_" name prefix becomes part of the vCard "FN:" line, which
            ' GetNoteList strips back off.
            Return SaveNoteAsContact(iPodDriveLetter, Title, Body, NoteDir, "_", FilePrefix)
        End If

        Dim iNum As Integer
        Dim sValidFileName As String
        Dim sValidFolderPrefix As String = Utilities.MakeValidFileSystemName(FilePrefix.Trim, False)
        Dim sRtnFile As String = ""

        ' The trailing backslash lets file names be appended directly. An empty NoteDir puts the
        ' note straight into the Notes root (or the product folder).
        If NoteDir.Length <> 0 Then
            NoteDir &= "\"
        End If

        Try

            'Clean up cruft
            Body = Body.Replace("<P>", Environment.NewLine & Environment.NewLine)
            ' Paragraph tags become blank lines, break tags become single newlines, and h1 to h4
            ' tags are dropped while their text stays. Only the exact spellings listed are
            ' replaced, so any other markup stays in the saved text.
            Body = Body.Replace("<p/>", Environment.NewLine & Environment.NewLine)
            Body = Body.Replace("<P/>", Environment.NewLine & Environment.NewLine)
            Body = Body.Replace("<p />", Environment.NewLine & Environment.NewLine)
            Body = Body.Replace("<P />", Environment.NewLine & Environment.NewLine)
            Body = Body.Replace("</p>", "")
            Body = Body.Replace("</P>", "")
            Body = Body.Replace("<br>", Environment.NewLine)
            Body = Body.Replace("<BR>", Environment.NewLine)
            Body = Body.Replace("<br/>", Environment.NewLine)
            Body = Body.Replace("<BR/>", Environment.NewLine)
            Body = Body.Replace("<br />", Environment.NewLine)
            Body = Body.Replace("<BR />", Environment.NewLine)
            Body = Body.Replace("<h1>", "")
            Body = Body.Replace("<H1>", "")
            Body = Body.Replace("<h2>", "")
            Body = Body.Replace("<H2>", "")
            Body = Body.Replace("<h3>", "")
            Body = Body.Replace("<H3>", "")
            Body = Body.Replace("<h4>", "")
            Body = Body.Replace("<H4>", "")
            Body = Body.Replace("</h1>", "")
            Body = Body.Replace("</H1>", "")
            Body = Body.Replace("</h2>", "")
            Body = Body.Replace("</H2>", "")
            Body = Body.Replace("</h3>", "")
            Body = Body.Replace("</H3>", "")
            Body = Body.Replace("</h4>", "")
            Body = Body.Replace("</H4>", "")

            If IncludeAppFolder Then
                sPath = iPodDriveLetter & "Notes\" & Application.ProductName & "\" & NoteDir
            Else
                sPath = iPodDriveLetter & "Notes\" & NoteDir
            End If

            ' The byte count chooses the layout. For example, a 3799-byte body is saved as one
            ' file, while a 3800-byte body takes the multipart route further down.
            Dim sb As Integer = System.Text.Encoding.UTF8.GetByteCount(Body)

            If sb < 3800 Then
                ' With overwrite on, the name is always the bare prefix and any existing file of
                ' that name is deleted first.
                If OverwriteDuplicate Then
                    sValidFileName = sValidFolderPrefix
                    sFile = sPath & sValidFileName & ".txt"
                    If File.Exists(sFile) Then
                        File.Delete(sFile)
                    End If

                Else
                    ' Picks the first free name: if "Recipe.txt" exists, "Recipe1.txt" is tried,
                    ' then "Recipe2.txt", and so on.
                    iNum = 0

                    Do
                        If iNum = 0 Then
                            sValidFileName = sValidFolderPrefix
                        Else
                            sValidFileName = sValidFolderPrefix & iNum.ToString
                        End If
                        sFile = sPath & sValidFileName & ".txt"
                        iNum += 1
                    Loop While File.Exists(sFile)

                End If

                ' The target folder is created only when missing, right before writing, so both
                ' naming branches can point at folders that don't exist yet.
                If Not Directory.Exists(sPath) Then
                    Directory.CreateDirectory(sPath)
                End If

                ' Line one is the XML encoding header and line two the trimmed TITLE. GetNoteList
                ' reads the title from these lines, and GetEntireNoteText skips them. The body is
                ' written without a trailing newline.
                Using wr As New StreamWriter(sFile, False, Encoding.UTF8)
                    wr.WriteLine("<?xml encoding=""UTF8""?>")
                    wr.WriteLine("<TITLE>" & Title.Trim & "</TITLE>")
                    wr.Write(Body)
                End Using

                sRtnFile = sFile

                Return sRtnFile
            End If


            ' iStart is the shared index into the body that carries over from page to page, and x
            ' is the page number used in each file name.
            Dim iStart As Integer = 0
            Dim x As Integer = 0
            Dim cArray() As Char = Body.ToCharArray

            Dim iMax As Integer

            If IncludeAppFolder Then
                sPath = iPodDriveLetter & "Notes\" & Application.ProductName & "\" & NoteDir
            Else
                sPath = iPodDriveLetter & "Notes\" & NoteDir
            End If

            Dim sCurPath As String

            ' The page folder is always a new name (prefix, prefix1, prefix2, …), whatever
            ' OverwriteDuplicate says, so an existing multipart note is never mixed with new
            ' pages.
            iNum = 0
            Do
                If iNum = 0 Then
                    sValidFileName = sValidFolderPrefix
                Else
                    sValidFileName = sValidFolderPrefix & iNum.ToString
                End If
                sCurPath = sPath & sValidFileName & "\"
                iNum += 1
            Loop While Directory.Exists(sCurPath)

            Do

                ' Lets queued window messages run between pages while a long note is being
                ' written.
                Application.DoEvents()

                x += 1
                sFile = "Page " & x.ToString & ".txt"
                sValidFileName = sCurPath & sFile

                ' The folder is created on the first pass; later passes find it already present.
                If Not Directory.Exists(sCurPath) Then
                    Directory.CreateDirectory(sCurPath)
                End If

                Dim wr As New StreamWriter(sValidFileName, False, Encoding.UTF8)
                Try
                    Dim PagerText As String
                    wr.WriteLine("<?xml encoding=""UTF8""?>")
                    PagerText = "Page " & x.ToString
                    wr.WriteLine("<TITLE>" & PagerText & "</TITLE>")

                    ' The per-page byte budget is 3800 minus the length of the page label. For
                    ' example, "Page 1" leaves 3794. The limit is checked before each character is
                    ' added, so a page can end a few bytes past it, by the size of its last
                    ' character.
                    iMax = 3800 - PagerText.Length
                    Dim c As Char
                    Dim i As Integer = 0

                    Do Until i >= iMax Or iStart >= Body.Length
                        c = cArray(iStart)
                        i += System.Text.Encoding.UTF8.GetByteCount(c)
                        wr.Write(c)
                        iStart += 1
                    Loop

                    ' Only pages followed by more text get the two newlines and the link to "Page
                    ' N+1.txt". GetEntireNoteText looks for this link, marked by '">Page ', to cut
                    ' it off again.
                    If iStart < Body.Length Then
                        iNum = x + 1
                        Dim NextPgFile As String = "Page " & iNum.ToString & ".txt"
                        wr.WriteLine(Environment.NewLine & Environment.NewLine & "<a href=""" & NextPgFile & """>Page " & iNum.ToString & "</a>")
                    End If

                Catch ex As Exception
                    Throw ex
                Finally
                    wr.Close()
                End Try

                ' The result is set after each finished page, so a failure on a later page still
                ' returns the folder that holds the earlier pages.
                sRtnFile = sCurPath


            Loop While iStart < Body.Length

        Catch ex As Exception
            ' Any failure above is shown to the user instead of being thrown. The return value is
            ' then whatever sRtnFile held at that point.
            MessageBox.Show(ex.Message, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)

        End Try

        Return sRtnFile

    End Function

    ''' <summary>
    ''' Overload that names the .vcf after the title.
    ''' </summary>
    Private Shared Function SaveNoteAsContact(ByVal iPodDriveLetter As String, ByVal Title As String, ByVal Body As String, _
                                         ByVal NoteDir As String, ByVal NamePrefix As String) As String

        Return SaveNoteAsContact(iPodDriveLetter, Title, Body, NoteDir, NamePrefix, Title)
    End Function

    Private Shared Function SaveNoteAsContact(ByVal iPodDriveLetter As String, ByVal Title As String, ByVal Body As String, _
                                         ByVal NoteDir As String, ByVal NamePrefix As String, ByVal FilePrefix As String) As String

        Dim sRtnFile As String = ""
        Dim sLine As String
        Dim sPath As String
        Dim sFile As String
        Try

            ' Contact notes always sit under the product-named folder, whatever the
            ' IncludeAppFolder setting.
            sPath = iPodDriveLetter & "Contacts\" & Application.ProductName & "\" & NoteDir
            ' The file name comes from FilePrefix plus ".vcf". Opening it with append set to False
            ' replaces an earlier note with the same name.
            sFile = sPath & "\" & Utilities.MakeValidFileSystemName(FilePrefix, False) & ".vcf"

            sRtnFile = sFile

            If Not Directory.Exists(sPath) Then
                Directory.CreateDirectory(sPath)
            End If

            Dim wr As New StreamWriter(sFile, False, Encoding.UTF8)

            wr.WriteLine("BEGIN:VCARD")
            wr.WriteLine("PRODID:" & Application.ProductName)
            ' The name line is NamePrefix followed by the title. With the "_" passed by
            ' TransferNoteToiPod, "Shopping" becomes "FN:_Shopping".
            wr.WriteLine("FN:" & NamePrefix & Title)

            ' Only one leading newline is dropped, so the first "ORG:" line isn't an empty one
            ' made by that newline.
            If Body.StartsWith(Environment.NewLine) Then
                Body = Body.Substring(Environment.NewLine.Length)
            End If

            Dim sr As New StringReader(Body)

            sLine = sr.ReadLine
            ' Each body line becomes one "ORG:" line, and a blank line becomes "ORG: " with a
            ' space. GetEntireNoteText turns these back into text with Substring(4), so "ORG:Milk"
            ' yields "Milk" and "ORG: " yields a single space.
            Do While sLine IsNot Nothing

                If sLine.Trim.Length = 0 Then
                    wr.WriteLine("ORG: ")
                Else
                    wr.WriteLine("ORG:" & sLine)
                End If

                sLine = sr.ReadLine
            Loop

            sr.Close()

            wr.WriteLine("END:VCARD")
            wr.Close()

        Catch ex As Exception
            ' On any failure the path is cleared so the caller gets "", and the error is shown in
            ' a message box.
            sRtnFile = ""
            MessageBox.Show(ex.Message, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try

        Return sRtnFile
    End Function

    ''' <summary>
    ''' Removes a whole note folder recursively, picking the Notes or Contacts layout from the same
    ''' setting the writer uses. There is no Try here, so I/O errors reach the caller.
    ''' </summary>
    Public Shared Sub DeleteNoteDirectory(ByVal iPodDriveLetter As String, ByVal NoteDir As String)


        Dim cSettingsDB As New SettingsDB
        Dim sNoteLocation As String = cSettingsDB.GetSetting("Notes Library", "NoteLocation", "N")

        If sNoteLocation = "C" Then
            DeleteNoteDirectoryAsContacts(iPodDriveLetter, NoteDir)
        Else
            Dim IncludeAppFolder As Boolean = Convert.ToBoolean(cSettingsDB.GetSetting("Notes Library", "IncludeAppFolder", "False"))

            Dim sPath As String
            If IncludeAppFolder Then
                sPath = iPodDriveLetter & "Notes\" & Application.ProductName & "\" & NoteDir
            Else
                sPath = iPodDriveLetter & "Notes\" & NoteDir
            End If

            If Directory.Exists(sPath) Then
                Directory.Delete(sPath, True)
            End If
        End If


    End Sub

    Private Shared Sub DeleteNoteDirectoryAsContacts(ByVal iPodDriveLetter As String, ByVal NoteDir As String)

        Dim sPath As String = iPodDriveLetter & "Contacts\" & Application.ProductName & "\" & NoteDir
        If Directory.Exists(sPath) Then
            Directory.Delete(sPath, True)
        End If

    End Sub

    ''' <summary>
    ''' Runs the date cleanup in both layouts. Returns False only when both passes return False.
    ''' </summary>
    Public Shared Function DeleteNotesByDate(ByVal iPodDriveLetter As String, ByVal NotePath As String, ByVal DeleteToDate As Date) As Boolean
        Dim bDeletedAsNotes As Boolean = False
        Dim bDeletedAsContacts As Boolean = False
        bDeletedAsNotes = DeleteNotesByDate(iPodDriveLetter, NotePath, DeleteToDate, False)
        bDeletedAsContacts = DeleteNotesByDate(iPodDriveLetter, NotePath, DeleteToDate, True)
        If bDeletedAsNotes = False AndAlso bDeletedAsContacts = False Then
            Return False
        End If


        Return True
    End Function
    ''' <summary>
    ''' Deletes entries whose last write time is earlier than DeleteToDate. In the Notes layout that
    ''' covers subfolders (multipart notes) and files; in the Contacts layout it covers files only.
    ''' bResult is set to True once the Try body finishes, so the result is False only when an
    ''' exception was logged.
    ''' </summary>
    Public Shared Function DeleteNotesByDate(ByVal iPodDriveLetter As String, ByVal DestinationNotePath As String, ByVal DeleteToDate As Date, ByVal AsContact As Boolean) As Boolean

        Dim bResult As Boolean = False
        Dim sPath As String
        Dim sSB As New System.Text.StringBuilder

        Dim cSettingsDB As New SettingsDB
        Dim IncludeAppFolder As Boolean = Convert.ToBoolean(cSettingsDB.GetSetting("Notes Library", "IncludeAppFolder", "False"))

        Try

            If AsContact = False Then

                If IncludeAppFolder Then
                    sPath = iPodDriveLetter & "Notes\" & Application.ProductName & "\" & DestinationNotePath
                Else
                    sPath = iPodDriveLetter & "Notes\" & DestinationNotePath
                End If
                If sPath.EndsWith("\") = False Then sPath &= "\"

                If Directory.Exists(sPath) Then

                    For Each d As String In Directory.GetDirectories(sPath)
                        ' A multipart folder is judged by the folder's own last write time, not by
                        ' the times of its pages.
                        If Directory.GetLastWriteTime(d) < DeleteToDate Then
                            Directory.Delete(d, True)
                            bResult = True
                        End If
                    Next

                    For Each f As String In Directory.GetFiles(sPath)
                        If File.GetLastWriteTime(f) < DeleteToDate Then
                            File.Delete(f)
                            bResult = True
                        End If
                    Next

                    ' The note folder itself is removed once it has no entries left, including
                    ' when it was already empty before the cleanup.
                    If Directory.GetFileSystemEntries(sPath).GetLength(0) = 0 Then
                        Directory.Delete(sPath, True)
                    End If
                End If
            Else
                sPath = iPodDriveLetter & "Contacts\" & Application.ProductName & "\" & DestinationNotePath

                If Directory.Exists(sPath) Then

                    For Each f As String In Directory.GetFiles(sPath)
                        If File.GetLastWriteTime(f) < DeleteToDate Then
                            File.Delete(f)
                        End If
                    Next
                    If Directory.GetFileSystemEntries(sPath).GetLength(0) = 0 Then
                        Directory.Delete(sPath, True)
                    End If
                End If


            End If
            bResult = True
        Catch ex As Exception
            ' Errors are logged with a message box and turn into a False result.
            LogFile.WriteLog("NoteLibrary.DeleteNotesByDatet", ex.Message, True, True)

        End Try

        Return bResult
    End Function
    ''' <summary>
    ''' NoteFileName can be a multipart folder name or a single file name. The folder is checked
    ''' first. Returns True only when something was actually deleted, and False when nothing matched
    ''' or an error was logged.
    ''' </summary>
    Public Shared Function DeleteNoteFromiPod(ByVal iPodDriveLetter As String, ByVal NotePath As String, ByVal NoteFileName As String, ByVal AsContact As Boolean) As Boolean

        Dim bCompleted As Boolean = False
        Dim sPath As String
        Dim sSB As New System.Text.StringBuilder

        Dim cSettingsDB As New SettingsDB
        Dim IncludeAppFolder As Boolean = Convert.ToBoolean(cSettingsDB.GetSetting("Notes Library", "IncludeAppFolder", "False"))

        Try
            If AsContact = False Then

                If IncludeAppFolder Then
                    sPath = iPodDriveLetter & "Notes\" & Application.ProductName & "\" & NotePath
                Else
                    sPath = iPodDriveLetter & "Notes\" & NotePath
                End If
                If sPath.EndsWith("\") = False Then sPath &= "\"

                If Directory.Exists(sPath & NoteFileName) Then
                    Directory.Delete(sPath & NoteFileName, True)
                    bCompleted = True
                ElseIf File.Exists(sPath & NoteFileName) Then
                    File.Delete(sPath & NoteFileName)
                    bCompleted = True
                End If

            Else
                sPath = iPodDriveLetter & "Contacts\" & Application.ProductName & "\" & NotePath
                If sPath.EndsWith("\") = False Then sPath &= "\"
                If File.Exists(sPath & NoteFileName) Then
                    File.Delete(sPath & NoteFileName)
                    bCompleted = True
                End If
            End If

        Catch ex As Exception
            ' Failures are logged with a message box instead of being thrown.
            LogFile.WriteLog("NoteLibrary.GetEntireNoteText", ex.Message, True, True)

        End Try

        Return bCompleted
    End Function
    ''' <summary>
    ''' Lists the immediate subfolders of the note location, one row per folder holding its last
    ''' path segment and its full path. Returns an empty table when the location doesn't exist.
    ''' </summary>
    Public Shared Function GetFolderList(ByVal iPodDriveLetter As String, ByVal NoteDir As String, ByVal NotesAsContacts As Boolean) As DataTable

        Dim cDT As New DataTable("folders")
        cDT.Columns.Add("foldername", System.Type.GetType("System.String"))
        cDT.Columns.Add("folderpath", System.Type.GetType("System.String"))


        Dim cSettingsDB As New SettingsDB
        Dim IncludeAppFolder As Boolean = Convert.ToBoolean(cSettingsDB.GetSetting("Notes Library", "IncludeAppFolder", "False"))

        If NoteDir.Length <> 0 Then
            NoteDir &= "\"
        End If

        Dim sNoteLib As String

        If NotesAsContacts Then
            sNoteLib = "Contacts\"
        Else
            sNoteLib = "Notes\"
        End If
        Dim sPath As String



        ' Contact notes always live under the product folder, matching SaveNoteAsContact, so the
        ' app folder is added for them whatever the setting says.
        If IncludeAppFolder OrElse NotesAsContacts Then
            sPath = iPodDriveLetter & sNoteLib & Application.ProductName & "\" & NoteDir
        Else
            sPath = iPodDriveLetter & sNoteLib & NoteDir
        End If


        If Directory.Exists(sPath) Then

            For Each sDir As String In Directory.GetDirectories(sPath)
                Dim cDR As DataRow = cDT.NewRow
                Dim iIndex As Integer = sDir.LastIndexOf("\")
                Dim sFolderName As String
                If iIndex > -1 Then
                    sFolderName = Path.GetFileName(sDir)
                Else
                    sFolderName = sDir
                End If
                cDR.Item("foldername") = sFolderName
                cDR.Item("folderpath") = sDir
                cDT.Rows.Add(cDR)
            Next


        End If

        Return cDT

    End Function

    ''' <summary>
    ''' Builds one row per note with its title, full path, the name that GetEntireNoteText and
    ''' DeleteNoteFromiPod expect as NoteFileName, and whether it is a multipart folder.
    ''' </summary>
    Public Shared Function GetNoteList(ByVal iPodDriveLetter As String, ByVal NoteDir As String, ByVal NotesAsContacts As Boolean) As DataTable

        Dim bIncludeAppFolder As Boolean

        Dim cDT As New DataTable("notes")
        cDT.Columns.Add("title", System.Type.GetType("System.String"))
        cDT.Columns.Add("path", System.Type.GetType("System.String"))
        cDT.Columns.Add("filename", System.Type.GetType("System.String"))
        cDT.Columns.Add("multipart", System.Type.GetType("System.Boolean"))


        Dim cSettingsDB As New SettingsDB

        bIncludeAppFolder = Convert.ToBoolean(cSettingsDB.GetSetting("Notes Library", "IncludeAppFolder", "False"))


        If NotesAsContacts Then


            If NoteDir.Length <> 0 Then
                NoteDir &= "\"
            End If


            Dim sPath As String = iPodDriveLetter & "Contacts\" & Application.ProductName & "\" & NoteDir

            If Directory.Exists(sPath) Then
                Dim sFile, sTitle, sProdLine As String
                ' The first line (BEGIN:VCARD) is skipped. A .vcf is listed only when its second
                ' line is the PRODID this product writes.
                For Each sF As String In Directory.GetFiles(sPath, "*.vcf")
                    Dim cSR As New StreamReader(sF, Encoding.UTF8)
                    cSR.ReadLine()
                    sProdLine = cSR.ReadLine

                    Try
                        If sProdLine = "PRODID:" & Application.ProductName Then
                            Dim iIndex As Integer = sF.LastIndexOf("\")
                            sFile = Path.GetFileName(sF)
                            sProdLine = cSR.ReadLine

                            ' Substring(4) drops "FN:" plus one more character, which is the "_"
                            ' prefix added on save. For example, "FN:_Shopping" is listed as
                            ' "Shopping".
                            If sProdLine.StartsWith("FN:") Then
                                sTitle = sProdLine.Substring(4)
                            Else
                                sTitle = sFile
                            End If

                            Dim cDR As DataRow = cDT.NewRow
                            cDR.Item("title") = sTitle
                            cDR.Item("path") = sF
                            cDR.Item("filename") = sFile
                            cDR.Item("multipart") = False
                            cDT.Rows.Add(cDR)

                        End If
                    Catch ex As Exception
                        ' A file that fails to parse is logged with a message box, and the listing
                        ' goes on with the next file.
                        LogFile.WriteLog("NoteLibrary.GetNoteList", ex.Message, True, True)
                    Finally
                        cSR.Close()
                    End Try

                Next
            End If
        Else

            If NoteDir.Length <> 0 Then
                NoteDir &= "\"
            End If

            Dim sPath As String
            If bIncludeAppFolder Then
                sPath = iPodDriveLetter & "Notes\" & Application.ProductName & "\" & NoteDir
            Else
                sPath = iPodDriveLetter & "Notes\" & NoteDir
            End If

            If Directory.Exists(sPath) Then

                Dim iIndex As Integer
                Dim sTitle As String

                ' get dirs, which represent multipart notes
                For Each sD As String In Directory.GetDirectories(sPath)

                    ' Multipart notes are listed under their folder name, which also fills the
                    ' filename column.
                    iIndex = sD.LastIndexOf("\")
                    If iIndex > -1 Then
                        sTitle = Path.GetFileName(sD)
                    Else
                        sTitle = sD
                    End If

                    Dim cDR As DataRow = cDT.NewRow
                    cDR.Item("title") = sTitle
                    cDR.Item("path") = sD
                    cDR.Item("filename") = sTitle
                    cDR.Item("multipart") = True
                    cDT.Rows.Add(cDR)

                Next

                Dim sLine As String

                ' The title is taken from the line after the XML header, with the TITLE tags
                ' removed. If the file is empty, or holds only the header, the file name including
                ' ".txt" is used instead.
                For Each sF As String In Directory.GetFiles(sPath, "*.txt")
                    Dim cSR As New StreamReader(sF, System.Text.Encoding.Default)
                    sLine = cSR.ReadLine
                    If sLine IsNot Nothing AndAlso sLine.StartsWith("<?xml encoding") Then
                        sLine = cSR.ReadLine
                    End If
                    cSR.Close()
                    iIndex = sF.LastIndexOf("\")
                    If iIndex > -1 Then
                        sTitle = Path.GetFileName(sF)
                    Else
                        sTitle = sF
                    End If

                    If sLine IsNot Nothing Then
                        sLine = sLine.Replace("<TITLE>", "")
                        sLine = sLine.Replace("</TITLE>", "").Trim
                    Else
                        sLine = sTitle
                    End If
                    Dim cDR As DataRow = cDT.NewRow
                    cDR.Item("title") = sLine
                    cDR.Item("path") = sF
                    cDR.Item("filename") = sTitle
                    cDR.Item("multipart") = False
                    cDT.Rows.Add(cDR)
                Next

            End If

        End If

        Return cDT

    End Function
    ''' <summary>
    ''' Returns the note body without its header lines. A multipart note comes back as its pages
    ''' joined in order; a contact note comes back as its "ORG:" lines joined. The result is "" when
    ''' the note isn't found or reading fails.
    ''' </summary>
    Public Shared Function GetEntireNoteText(ByVal iPodDriveLetter As String, ByVal NotePath As String, ByVal NoteFileName As String, ByVal AsContact As Boolean) As String
        Dim rm As New System.Resources.ResourceManager("Galsato.Mark.Springfield.Libraries.PluginLibrary.AppText", System.Reflection.Assembly.GetExecutingAssembly)

        Dim sPath As String
        Dim sSource As String
        Dim cSB As New System.Text.StringBuilder

        Dim cSettingsDB As New SettingsDB
        Dim IncludeAppFolder As Boolean = Convert.ToBoolean(cSettingsDB.GetSetting("Notes Library", "IncludeAppFolder", "False"))

        Dim sLine As String
        Try
            If AsContact = False Then

                If IncludeAppFolder Then
                    sPath = iPodDriveLetter & "Notes\" & Application.ProductName & "\" & NotePath
                Else
                    sPath = iPodDriveLetter & "Notes\" & NotePath
                End If
                If sPath.EndsWith("\") = False Then sPath &= "\"

                ' A folder means a multipart note. Pages are read from "Page 1.txt" upward, and
                ' the loop stops at the first missing number.
                If Directory.Exists(sPath & NoteFileName) Then

                    Dim iIndex2 As Integer
                    Dim iPg As Integer
                    Dim bContinue As Boolean
                    Dim cSR As StreamReader
                    Dim sNoteDir As String
                    Dim sFileName As String

                    iPg = 0
                    bContinue = True
                    Do

                        iPg += 1
                        sNoteDir = sPath & NoteFileName & "\"
                        sFileName = "Page " & iPg.ToString & ".txt"


                        If File.Exists(sNoteDir & sFileName) Then
                            cSR = New StreamReader(sNoteDir & sFileName, System.Text.Encoding.UTF8)
                            ' The first ReadLine, and a second one after a header, only skip
                            ' lines. ReadToEnd then replaces sSource, so the TITLE line is never
                            ' part of the result.
                            sSource = cSR.ReadLine
                            If sSource.StartsWith("<?xml encoding") Then
                                sSource = cSR.ReadLine
                            End If
                            sSource = cSR.ReadToEnd
                            cSR.Close()

                            ' When the next-page link is present, the text is cut at the last
                            ' double newline, which is the pair written just before the link. For
                            ' example, "abc\r\n\r\n<a href…>Page 2</a>\r\n" keeps "abc".
                            iIndex2 = sSource.LastIndexOf(""">Page ")
                            If iIndex2 > -1 Then
                                iIndex2 = sSource.LastIndexOf(Environment.NewLine & Environment.NewLine)
                                If iIndex2 > -1 Then
                                    cSB.Append(sSource.Substring(0, iIndex2))
                                Else
                                    cSB.Append(sSource)
                                End If
                            Else
                                cSB.Append(sSource)
                            End If

                        Else
                            bContinue = False
                        End If

                    Loop While bContinue = True
                ElseIf File.Exists(sPath & NoteFileName) Then

                    Using cSR As New StreamReader(sPath & NoteFileName, System.Text.Encoding.UTF8)
                        sSource = cSR.ReadLine
                        If sSource IsNot Nothing AndAlso sSource.StartsWith("<?xml encoding") Then
                            sSource = cSR.ReadLine
                        End If
                        sSource = cSR.ReadToEnd
                    End Using
                    ' Here the cut point is the last "<br><br>", and it is used only when a
                    ' '">Page' marker appears. Otherwise the text after the header lines is
                    ' returned whole.
                    Dim iIndex2 As Integer = sSource.LastIndexOf(""">Page")
                    If iIndex2 > -1 Then
                        iIndex2 = sSource.LastIndexOf("<br><br>")
                        If iIndex2 > -1 Then
                            cSB.Append(sSource.Substring(0, iIndex2))
                        Else
                            cSB.Append(sSource)
                        End If
                    Else
                        cSB.Append(sSource)
                    End If
                Else
                    ' A note that matches neither a folder nor a file is reported with a localized
                    ' message that includes its name, and "" is returned.
                    MessageBox.Show(String.Format(rm.GetString("ERR_LOCATING_NOTE"), NoteFileName), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If

            Else
                ' Unlike the Notes branch, the separator is added only when NotePath isn't empty,
                ' so an empty NotePath looks in the product folder itself.
                If NotePath.Length <> 0 Then
                    NotePath &= "\"
                End If
                sPath = iPodDriveLetter & "Contacts\" & Application.ProductName & "\" & NotePath
                If File.Exists(sPath & NoteFileName) Then
                    Dim cSR As New StreamReader(sPath & NoteFileName, System.Text.Encoding.UTF8)
                    cSR.ReadLine()
                    sLine = cSR.ReadLine

                    Try
                        ' Only vCards carrying this product's PRODID are read. Each "ORG:" line
                        ' adds its text plus a newline, while "FN:" and "END:VCARD" are ignored.
                        ' For example, "ORG:Milk" and "ORG:Eggs" give "Milk\r\nEggs\r\n".
                        If sLine = "PRODID:" & Application.ProductName Then
                            Do
                                sLine = cSR.ReadLine
                                If sLine IsNot Nothing AndAlso sLine.StartsWith("ORG:") Then
                                    cSB.Append(sLine.Substring(4))
                                    cSB.Append(Environment.NewLine)
                                End If
                            Loop While sLine IsNot Nothing
                        End If
                    Catch ex As Exception
                        LogFile.WriteLog("NoteLibrary.GetEntireNoteText", ex.Message, True, True)
                    Finally
                        cSR.Close()
                    End Try
                End If
            End If
        Catch ex As Exception
            ' Read errors are logged with a message box, and any text gathered before the error is
            ' still returned.
            LogFile.WriteLog("NoteLibrary.GetEntireNoteText", ex.Message, True, True)

        End Try

        Return cSB.ToString

    End Function


End Class
