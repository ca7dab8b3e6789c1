' Keeps a list of files and folders to copy onto the iPod, stores it in an XML file, and copies
' those entries to the drive during a sync. AfterInitialize loads the list or creates it, and
' UpgradeData brings older saved data up to the current layout. The add, edit, remove, check and
' drag-drop handlers change the table, call Save, then call RefreshData to rebuild the list view.
' The preview and Synchronize both call GetFilesToCopy, which uses GetDirectoryFilesToCopy to walk
' folders and marks each source file as needing a copy or not. Synchronize then copies the marked
' files and can call CleanDirectory to delete files on the drive that match no entry.
Imports System.IO
Imports Galsato.Mark.Springfield.Libraries.PluginLibrary

Public Class FolderFile

    ''' <summary>
    ''' Full path of the XML file that holds the entry table, built from DataPath in
    ''' AfterInitialize; Save writes to it and reads nothing else.
    ''' </summary>
    Private dbFile As String
    ''' <summary>
    ''' Holds one table of entries. Every method reads it as Tables(0), so it must never hold a
    ''' second table ahead of that one.
    ''' </summary>
    Private ds As DataSet
    ''' <summary>
    ''' Empty template with the sourcepath, destinationpath and copy columns. Both scanning
    ''' functions clone its table, so each result has the same schema and table name and can be
    ''' merged in Synchronize.
    ''' </summary>
    Private filesToCopyDS As DataSet
    ''' <summary>
    ''' Cleared at the start of Synchronize and set by GetDirectoryFilesToCopy when a folder scan
    ''' fails. While it is set, CleanDirectory is skipped so files missed by a partial scan are not
    ''' deleted.
    ''' </summary>
    Private scanIncomplete As Boolean

    ''' <summary>
    ''' Looks up the MSG_ user-interface strings in the plugin's AppText resources.
    ''' </summary>
    Private textRes As System.Resources.ResourceManager = New System.Resources.ResourceManager("Galsato.Mark.Springfield.Plugins.FolderFilePlugin.AppText", System.Reflection.Assembly.GetExecutingAssembly)

    ''' <summary>
    ''' InitializeComponent must run before AfterInitialize so the designer controls exist. The list
    ''' view is filled later, in the Load handler.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        AfterInitialize()

    End Sub

    ''' <summary>
    ''' Loads the saved entries, or builds an empty table when no file exists yet, and then sets up
    ''' the copy-list template.
    ''' </summary>
    Private Sub AfterInitialize()
        'Dimension variables
        Dim dt As DataTable

        'Set up the dataset
        ds = New DataSet
        ' The file is read with its embedded schema, so column types come back without being
        ' defined here.
        dbFile = DataPath & "\FolderFile.xml"
        If File.Exists(dbFile) Then
            'Load the dataset (the schema is stored in the xml)
            ds.ReadXml(dbFile, XmlReadMode.ReadSchema)

            'Upgrade the data
            UpgradeData()
        Else
            ' The table name carries the product version with dots replaced, so version 1.2.3
            ' gives "v1_2_3". UpgradeData compares this name to detect data saved by another
            ' version.
            dt = New DataTable("v" & ProductVersion.Replace(".", "_"))
            dt.Columns.Add(New DataColumn("id", Type.GetType("System.Int32")))
            dt.Columns.Add(New DataColumn("sync", Type.GetType("System.Boolean")))
            dt.Columns.Add(New DataColumn("description", Type.GetType("System.String")))
            dt.Columns.Add(New DataColumn("path", Type.GetType("System.String")))
            dt.Columns.Add(New DataColumn("file", Type.GetType("System.Boolean")))
            dt.Columns.Add(New DataColumn("includesubdirs", Type.GetType("System.Boolean")))
            dt.Columns.Add(New DataColumn("destinationfolder", Type.GetType("System.String")))
            ds.Tables.Add(dt)
        End If

        'Setup the fileListToCopy dataset
        Dim filesToCopyDT As DataTable
        filesToCopyDS = New DataSet
        filesToCopyDT = New DataTable
        ' The result of Tables.Add replaces the DataTable created on the line before, so the table
        ' actually used is the one named "filestocopy".
        filesToCopyDT = filesToCopyDS.Tables.Add("filestocopy")
        filesToCopyDT.Columns.Add("sourcepath", Type.GetType("System.String"))
        filesToCopyDT.Columns.Add("destinationpath", Type.GetType("System.String"))
        filesToCopyDT.Columns.Add("copy", Type.GetType("System.Boolean"))
    End Sub

    ''' <summary>
    ''' Runs only when an existing file was loaded. It renames the table to the current version name
    ''' and adds the destinationfolder column when it is missing, saving after each change.
    ''' </summary>
    Private Sub UpgradeData()
        Dim tableName As String
        tableName = "v" & ProductVersion.Replace(".", "_")

        'Rename the DataTable to the correct version
        If ds.Tables(0).TableName <> tableName Then
            ' Renaming changes only the table name. Rows and columns stay as loaded.
            ds.Tables(0).TableName = tableName
            'Save the dataset
            Save()
        End If

        Dim iEnum As IEnumerator
        'If the new column doesn't exist...
        If ds.Tables(0).Columns.Contains("destinationfolder") = False Then
            ' Rows saved before this column existed get the default folder that AddItems also
            ' uses, so later code can read destinationfolder on every row.
            ds.Tables(0).Columns.Add(New DataColumn("destinationfolder", Type.GetType("System.String")))
            'Set default values
            iEnum = ds.Tables(0).Rows.GetEnumerator()
            While iEnum.MoveNext()
                With CType(iEnum.Current, DataRow)
                    .Item("destinationfolder") = "iPod\" & Application.ProductName & " Files"
                    'Save the dataset
                    Save()
                End With
            End While
        End If

    End Sub

    Private Sub RefreshData()
        Dim dr As DataRow
        Dim lItem As ListViewItem
        Dim alternateColor As Boolean = False
        Dim iEnum As IEnumerator

        'Clear the ListView
        lvwItems.Items.Clear()

        'Load the playlist items
        iEnum = ds.Tables(0).Rows.GetEnumerator()
        ' Row order is table order, and each list item keeps its row's id so handlers can find the
        ' row again.
        Do While iEnum.MoveNext()
            dr = CType(iEnum.Current, DataRow)

            'Load the item into the listview
            lItem = New ListViewItem("")
            ' Sub-item positions are fixed: 1 id, 2 description, 3 path, 4 file, 5 includesubdirs,
            ' 6 destinationfolder. DisplayPreview and the edit, remove and check handlers read
            ' these indexes, so any change must be made in all of them.
            lItem.SubItems.Add(dr.Item("id").ToString())
            lItem.SubItems.Add(dr.Item("description").ToString())
            lItem.SubItems.Add(dr.Item("path").ToString())
            ' Booleans are stored as "True"/"False" text, and DisplayPreview converts that text
            ' back with CType.
            lItem.SubItems.Add(CType(dr.Item("file"), Boolean).ToString())
            lItem.SubItems.Add(CType(dr.Item("includesubdirs"), Boolean).ToString())
            lItem.SubItems.Add(dr.Item("destinationfolder").ToString())
            ' The check box shows the row's sync flag, and lvwItems_ItemCheck writes changes back
            ' to it.
            lItem.Checked = CType(dr.Item("sync"), Boolean)
            ' The color switches on every row, so rows alternate white and light blue.
            If alternateColor = True Then
                lItem.BackColor = Color.FromArgb(237, 243, 254)
            Else
                lItem.BackColor = Color.White
            End If
            alternateColor = Not alternateColor
            lItem.UseItemStyleForSubItems = True
            lvwItems.Items.Add(lItem)
        Loop

    End Sub

    ''' <summary>
    ''' Writes the whole dataset and its schema over dbFile. Callers run it after each change, so
    ''' the file always matches the table.
    ''' </summary>
    Private Sub Save()
        'Save the dataset (write schema as well)
        ds.WriteXml(dbFile, XmlWriteMode.WriteSchema)
    End Sub

    ''' <summary>
    ''' Deletes the default destination folder on the iPod with all its contents. Entries that point
    ''' to another destination folder are left alone.
    ''' </summary>
    Private Sub RemoveAllData()
        'Remove all data

        Dim filesDir As String = iPodDrive & Application.ProductName & " Files\"

        ' Read-only attributes are cleared first because Directory.Delete fails on read-only files
        ' when deleting recursively.
        If Directory.Exists(filesDir) = True Then
            OnMessageStart(textRes.GetString("MSG_REMOVING_FILES"), textRes.GetString("MSG_PLEASE_WAIT"), False)
            RemoveReadOnly(filesDir)
            Directory.Delete(filesDir, True)
            OnMessageStop()
        End If
    End Sub

    ''' <summary>
    ''' Adds each path in Files as a new synced entry unless an entry with the same path already
    ''' exists, saves, and refreshes the list. It takes both file and folder paths.
    ''' </summary>
    Private Sub AddItems(ByVal Files As String())
        'Handles adding files

        Dim iEnum As IEnumerator
        ' Stays True for a single path. Only two or more paths bring up the Yes/No prompt, and its
        ' default button is No.
        Dim addConfirmed As Boolean = True

        If Files.GetLength(0) >= 2 Then
            'Verify that they want to add multiple items
            If MessageBox.Show(String.Format(textRes.GetString("MSG_VERIFY_MULTIPLE"), Files.GetLength(0).ToString()), Application.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Information, MessageBoxDefaultButton.Button2) <> DialogResult.Yes Then
                ' Declining adds none of the paths, but the list is still refreshed below.
                addConfirmed = False
            End If
        End If

        If addConfirmed Then
            Dim currentId As Integer = 0
            ' Sorting by id in descending order puts the highest id first. With ids 1, 3 and 7,
            ' currentId starts at 7 and new entries get 8, 9, and so on. An empty table starts at
            ' 0, so the first id is 1.
            Dim maxIdRows As DataRow() = ds.Tables(0).Select("", "id DESC")
            If maxIdRows.Length > 0 Then
                ' Column 0 is the id column in the layout AfterInitialize builds.
                currentId = CType(maxIdRows(0).Item(0), Integer)
            End If

            Dim filePath As String
            For Each filePath In Files
                Dim addFile As Boolean = True

                'See if the file is already in the database
                iEnum = ds.Tables(0).Rows.GetEnumerator()
                ' Duplicates are found by exact, case-sensitive string comparison of the path, so
                ' "C:\A" and "c:\a" count as different entries.
                Do While iEnum.MoveNext()
                    With CType(iEnum.Current, DataRow)
                        If .Item("path").ToString() = filePath Then
                            addFile = False
                            Exit Do
                        End If
                    End With
                Loop

                ' A path that is skipped as a duplicate uses up no id.
                If addFile = True Then
                    'Add the file to the database
                    currentId += 1
                    Dim desc As String
                    Dim isFile As Boolean
                    Dim dr As DataRow

                    ' File.Exists is False for a folder and also for a path that does not exist,
                    ' so both are stored as folders.
                    isFile = File.Exists(filePath)
                    ' A drive root such as "C:\" yields an empty description. A path with no
                    ' separator ("\" or Mono's "/"), or one only at index 0, is used whole.
                    Dim pos As Integer = filePath.LastIndexOfAny("\/".ToCharArray())
                    ' For "C:\Music\Song.mp3" pos is 8, so the description is "Song.mp3".
                    If pos > 0 Then
                        desc = filePath.Substring(pos + 1)
                    Else
                        desc = filePath
                    End If
                    dr = ds.Tables(0).NewRow()
                    dr.Item("id") = currentId
                    dr.Item("description") = desc
                    dr.Item("path") = filePath
                    dr.Item("file") = isFile
                    ' Folders include subfolders by default, and files ignore this flag.
                    dr.Item("includesubdirs") = Not isFile
                    ' The first part of this path is only a marker. Code that reads it later
                    ' replaces everything up to the first backslash with the real drive.
                    dr.Item("destinationfolder") = "iPod\" & Application.ProductName & " Files"
                    dr.Item("sync") = True
                    ds.Tables(0).Rows.Add(dr)
                    'Save the dataset
                    Save()
                End If
            Next
        End If

        'Reload the listview with the new items
        RefreshData()
    End Sub

    ''' <summary>
    ''' Sets every folder and entry under the path to Normal, going down recursively. Any exception
    ''' ends the work on that branch silently, so some attributes may stay set.
    ''' </summary>
    Private Sub RemoveReadOnly(ByVal path As String)
        ' Removes read-only attributes from all files under a path recursively.

        Dim fileInfo As FileSystemInfo
        Dim dir As DirectoryInfo
        Dim di As DirectoryInfo

        Try
            dir = New DirectoryInfo(path)
            ' The folder's own attributes are cleared before its contents.
            dir.Attributes = FileAttributes.Normal

            ' GetFileSystemInfos returns subfolders as well as files, so subfolders are cleared
            ' here and then handled again by the recursion below.
            For Each fileInfo In dir.GetFileSystemInfos
                fileInfo.Attributes = FileAttributes.Normal
            Next

            For Each di In dir.GetDirectories()
                RemoveReadOnly(di.FullName)
            Next
        Catch doNothing As Exception
            ' Do nothing.
        End Try
    End Sub

    ''' <summary>
    ''' Builds the list of source and destination pairs for one entry. A file entry gives one row,
    ''' and a folder entry gives the rows from GetDirectoryFilesToCopy. Each row's copy flag says
    ''' whether the destination is missing or older than the source.
    ''' </summary>
    Private Function GetFilesToCopy(ByVal Path As String, ByVal Description As String, ByVal IsFile As Boolean, ByVal IncludeSubDirectories As Boolean, ByVal DestinationFolder As String) As DataTable
        'Returns a DataTable of files to copy
        Dim dt As DataTable = filesToCopyDS.Tables(0).Clone()

        ' On any exception the error is logged and the rows gathered so far are returned. The
        ' scanIncomplete flag is not set here.
        Try
            Dim iPodDriveLetter As String
            ' When no iPod is mounted, "X:\" is used as the drive so the preview can still build
            ' paths. Synchronize replaces the drive again before copying.
            If iPodMounted = True Then
                iPodDriveLetter = iPodDrive
            Else
                iPodDriveLetter = "X:\"
            End If
            'Make the destination folder point to the right place
            Dim pos As Integer = DestinationFolder.IndexOf("\")
            ' Everything up to the first backslash is replaced with the drive. "iPod\P Files" with
            ' drive "E:\" gives "E:\P Files", and a value already rooted at "E:\" stays the same.
            ' A value with no backslash is kept whole after the drive.
            DestinationFolder = iPodDriveLetter & DestinationFolder.Substring(pos + 1)

            If IsFile Then
                'Get the filename
                pos = Path.LastIndexOfAny("\/".ToCharArray())
                ' The file name comes from the last "\" or "/". With neither, the whole path is
                ' used.
                Dim filename As String = Path.Substring(pos + 1)
                'If the destination is ..."\Ipod Files"
                If DestinationFolder = iPodDriveLetter & Application.ProductName & " Files" Then
                    ' In the default folder each file entry gets its own subfolder named after its
                    ' description. "E:\P Files" with description "Song.mp3" and file "Song.mp3"
                    ' gives "E:\P Files\Song.mp3\Song.mp3". Any other destination takes the file
                    ' directly.
                    DestinationFolder &= "\" & Description & "\"
                Else
                    DestinationFolder &= "\"
                End If
                'Add the filename of the source path
                Dim destPath As String = DestinationFolder & filename

                'Add the file to copy
                Dim dr As DataRow = dt.NewRow()
                dr.Item("sourcepath") = Path
                dr.Item("destinationpath") = destPath
                'Copy the file only if the file doesn't exist or if the file has been modified
                If File.Exists(destPath) = False OrElse File.GetLastWriteTime(destPath) < File.GetLastWriteTime(Path) Then
                    ' The file is copied when the destination is missing or its last write time is
                    ' earlier than the source's. Equal or newer destinations are skipped.
                    dr.Item("copy") = True
                Else
                    dr.Item("copy") = False
                End If
                dt.Rows.Add(dr)
            Else
                'Get the files to copy for the directory
                Dim dtDir As DataTable = GetDirectoryFilesToCopy(Description, Path, Path, IncludeSubDirectories, DestinationFolder)

                ' Rows are copied one at a time into dt because a DataRow cannot be added to a
                ' second table.
                Dim newDR As DataRow
                Dim iEnum As IEnumerator
                iEnum = dtDir.Rows.GetEnumerator()
                ' Path is passed as both the folder being scanned and the starting folder, so
                ' files at the top level get no extra subfolder.
                Do While iEnum.MoveNext()
                    With CType(iEnum.Current, DataRow)
                        newDR = dt.NewRow()
                        newDR.Item("sourcepath") = .Item("sourcepath")
                        newDR.Item("destinationpath") = .Item("destinationpath")
                        newDR.Item("copy") = .Item("copy")
                        dt.Rows.Add(newDR)
                    End With
                Loop
            End If

        Catch ex As Exception
            ' Errors are logged, and the caller still gets the table, which may be empty.
            LogFile.WriteLog("FolderFilePlugin.GetFilesToCopy", ex.Message, True, True)
        End Try

        Return dt
    End Function

    ''' <summary>
    ''' Lists every file in DirPath, and in its subfolders when Recursive is set. Each destination
    ''' keeps the file's path relative to InitialDirectory under the destination folder.
    ''' </summary>
    Private Function GetDirectoryFilesToCopy(ByVal FolderFileDescription As String, ByVal DirPath As String, ByVal InitialDirectory As String, ByVal Recursive As Boolean, ByVal DestinationFolder As String) As DataTable
        'Returns a DataTable of files to copy from the specified directory
        Dim dt As DataTable = filesToCopyDS.Tables(0).Clone()

        ' An exception sets scanIncomplete and returns only the rows gathered up to that point.
        Try
            Dim iPodDriveLetter As String
            ' The drive is chosen the same way as in GetFilesToCopy, so the default-folder test
            ' below matches the value GetFilesToCopy passes in.
            If iPodMounted = True Then
                iPodDriveLetter = iPodDrive
            Else
                iPodDriveLetter = "X:\"
            End If

            Dim filePath As String
            ' Only the files directly in DirPath are listed here. Subfolders are handled by the
            ' recursion below.
            For Each filePath In Directory.GetFiles(DirPath)
                ' After a cancel, the files are still enumerated but no rows are added.
                If ProgressCancelled = False Then
                    'Get the filename
                    Dim pos As Integer = filePath.LastIndexOf("\")
                    Dim filename As String = Path.GetFileName(filePath)
                    'Get the path to copy (from the intialDirectory)
                    Dim destFolder As String = "\"
                    pos = InitialDirectory.Length
                    ' With InitialDirectory "C:\Docs" and DirPath "C:\Docs\Sub", the substring
                    ' from index 7 is "\Sub", so destFolder becomes "\Sub\".
                    If pos < DirPath.Length Then
                        'Get the rest of the dirPath (it stores the subfolders)
                        destFolder = DirPath.Substring(pos) & "\"
                    End If

                    If DestinationFolder = iPodDriveLetter & Application.ProductName & " Files" Then
                        ' In the default folder the entry's description is added as a subfolder.
                        ' Description "Docs" and relative part "\Sub\" give "E:\P
                        ' Files\Docs\Sub\". Any other folder takes the relative part directly.
                        destFolder = iPodDriveLetter & Application.ProductName & " Files\" & FolderFileDescription & destFolder
                    Else
                        'Combine the DestinationFolder with the destFolder
                        destFolder = DestinationFolder & destFolder
                    End If

                    'Get the full destination path (including filename)
                    Dim destPath As String = destFolder & filename

                    'Add the file to copy
                    Dim dr As DataRow = dt.NewRow()
                    dr.Item("sourcepath") = filePath
                    dr.Item("destinationpath") = destPath
                    'Copy the file only if the file doesn't exist or if the file has been modified
                    If File.Exists(destPath) = False OrElse File.GetLastWriteTime(destPath) < File.GetLastWriteTime(filePath) Then
                        ' The same rule as for single files: copy when the destination is missing
                        ' or older.
                        dr.Item("copy") = True
                    Else
                        dr.Item("copy") = False
                    End If
                    dt.Rows.Add(dr)
                End If

            Next

            'Call the function recursively to get the files to copy for the directories
            If Recursive = True Then
                Dim newDR As DataRow
                Dim iEnum As IEnumerator
                Dim dir As String
                For Each dir In Directory.GetDirectories(DirPath)
                    ' The path of each subfolder is rebuilt from DirPath and its name, while
                    ' InitialDirectory stays the same so the relative part keeps growing level by
                    ' level.
                    Dim dtFolder As DataTable = GetDirectoryFilesToCopy(FolderFileDescription, DirPath & "\" & Path.GetFileName(dir), InitialDirectory, Recursive, DestinationFolder)

                    iEnum = dtFolder.Rows.GetEnumerator()
                    Do While iEnum.MoveNext()
                        With CType(iEnum.Current, DataRow)
                            newDR = dt.NewRow()
                            newDR.Item("sourcepath") = .Item("sourcepath")
                            newDR.Item("destinationpath") = .Item("destinationpath")
                            newDR.Item("copy") = .Item("copy")
                            dt.Rows.Add(newDR)
                        End With
                    Loop
                Next
            End If

        Catch ex As Exception
            LogFile.WriteLog("FolderFilePlugin.FolderFile.GetDirectoryFilesToCopy", ex.Message, True, False)
            ' This flag is only cleared in Synchronize, so a failure anywhere in the scan prevents
            ' that run's cleanup.
            scanIncomplete = True
        End Try

        Return dt
    End Function

    ''' <summary>
    ''' Deletes every file under DirectoryName whose full path is not a destinationpath in
    ''' FilesCopied, then deletes subfolders that end up empty. Rows count whether or not their copy
    ''' flag is set, so files that are already up to date are kept.
    ''' </summary>
    Private Sub CleanDirectory(ByVal DirectoryName As String, ByVal FilesCopied As DataSet)
        'Remove all other files not synchronized
        If Directory.Exists(DirectoryName) Then
            Dim fileName As String
            For Each fileName In Directory.GetFiles(DirectoryName)
                Dim deleteFile As Boolean = False

                'If the file wasn't copied, delete it
                If FilesCopied Is Nothing OrElse FilesCopied.Tables.Count = 0 Then
                    deleteFile = True
                Else
                    ' The path is rebuilt as DirectoryName plus the file name and matched exactly.
                    ' Single quotes are doubled for the filter syntax, so "Bob's.mp3" is searched
                    ' as 'Bob''s.mp3'.
                    deleteFile = (FilesCopied.Tables(0).Select("destinationpath = '" & (DirectoryName & "\" & Path.GetFileName(fileName)).Replace("'", "''") & "'").GetLength(0) = 0)
                End If

                If deleteFile Then
                    ' A file that cannot be deleted is left in place and the cleanup continues.
                    Try
                        File.Delete(fileName)
                    Catch
                        'ignore errors
                    End Try
                End If
            Next

            Dim dir As String
            For Each dir In Directory.GetDirectories(DirectoryName)
                ' Subfolders are cleaned first, so the emptiness check after the call sees what
                ' remains.
                CleanDirectory(DirectoryName & "\" & Path.GetFileName(dir), FilesCopied)

                'Delete the folder if there's nothing left
                If Directory.GetFileSystemEntries(dir).GetLength(0) = 0 Then
                    ' Only empty folders are removed. Directory.Delete without the recursive flag
                    ' fails on folders that still hold anything.
                    Try
                        Directory.Delete(dir)
                    Catch
                        'ignore errors
                    End Try
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Fills the preview list with only the files the selected entry would copy now. It does
    ''' nothing when the preview is hidden or nothing is selected.
    ''' </summary>
    Private Sub DisplayPreview()
        'Displays the current preview
        Try
            If lvwPreview.Visible = True Then
                Cursor.Current = Cursors.WaitCursor
                lvwPreview.Items.Clear()

                If lvwItems.SelectedItems.Count > 0 Then
                    ' The entry's values come from the list view's sub-items, not from the table,
                    ' so they reflect the last RefreshData.
                    Dim description As String = lvwItems.SelectedItems(0).SubItems(2).Text
                    Dim path As String = lvwItems.SelectedItems(0).SubItems(3).Text
                    Dim isFile As Boolean = CType(lvwItems.SelectedItems(0).SubItems(4).Text, Boolean)
                    Dim includeSubDirs As Boolean = CType(lvwItems.SelectedItems(0).SubItems(5).Text, Boolean)
                    Dim destFolder As String = lvwItems.SelectedItems(0).SubItems(6).Text
                    ' With no iPod mounted, the destinations shown start with "X:\".
                    Dim dtPreview As DataTable = GetFilesToCopy(path, description, isFile, includeSubDirs, destFolder)
                    Dim iEnum As IEnumerator
                    iEnum = dtPreview.Rows.GetEnumerator()
                    Do While iEnum.MoveNext()
                        With CType(iEnum.Current, DataRow)
                            ' Files that are already up to date are not shown.
                            If CType(.Item("copy"), Boolean) = True Then
                                Dim lItem As ListViewItem = New ListViewItem(.Item("sourcepath").ToString())
                                lItem.SubItems.Add(.Item("destinationpath").ToString())
                                lvwPreview.Items.Add(lItem)
                            End If
                        End With
                    Loop
                End If
            End If

        Catch ex As Exception
            LogFile.WriteLog("FolderFilePlugin.FolderFile.DisplayPreview", ex.Message, True, True)
        Finally
            ' The cursor is reset even when building the preview fails.
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Removes the whole default destination folder from the iPod.
    ''' </summary>
    Public Overrides Sub RemoveDataFromiPod()
        RemoveAllData()
    End Sub

    ''' <summary>
    ''' Asks for confirmation, then deletes the selected entry's row by id, saves, and rebuilds the
    ''' list.
    ''' </summary>
    Public Overrides Sub RemoveButtonClicked()
        If lvwItems.SelectedItems.Count > 0 Then
            ' The id is read from sub-item 1 and used to find the row, so the list position does
            ' not matter.
            Dim id As Integer = Integer.Parse(lvwItems.SelectedItems(0).SubItems(1).Text)
            Dim matches() As DataRow = ds.Tables(0).Select("id = " & id.ToString())
            If matches.Length > 0 Then
                If MessageBox.Show(String.Format(textRes.GetString("MSG_VERIFY_REMOVE"), matches(0).Item("description").ToString()), Application.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                    ' Delete marks the row as deleted, and WriteXml in Save then leaves it out of
                    ' the saved file.
                    matches(0).Delete()
                    'Save the dataset
                    Save()
                    'Refresh the listview
                    RefreshData()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs before the check state changes, so e.NewValue is the new state to store in the row's
    ''' sync flag. The change is saved at once.
    ''' </summary>
    Private Sub lvwItems_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles lvwItems.ItemCheck
        Dim id As Integer = Integer.Parse(lvwItems.Items(e.Index).SubItems(1).Text)
        Dim matches() As DataRow = ds.Tables(0).Select("id = " & id.ToString())
        If matches.Length > 0 Then
            matches(0).Item("sync") = e.NewValue
            'Save the dataset
            Save()
        End If
    End Sub

    ''' <summary>
    ''' Keeps the last column sized to the list view's width.
    ''' </summary>
    Private Sub lvwItems_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwItems.Resize
        Utilities.ResizeLastListViewColumn(lvwItems)
    End Sub

    Private Sub lvwPreview_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwPreview.Resize
        Utilities.ResizeLastListViewColumn(lvwPreview)
    End Sub

    ''' <summary>
    ''' The list is filled here, once the form's controls have been created.
    ''' </summary>
    Private Sub FolderFile_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        RefreshData()
    End Sub

    ''' <summary>
    ''' Only drags that carry the "FileDrop" format (files or folders from the shell) are accepted.
    ''' </summary>
    Private Sub lvwItems_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lvwItems.DragOver
        'Enable drag-and-drop
        If e.Data.GetDataPresent("FileDrop") = False Then
            e.Effect = DragDropEffects.None
        Else
            e.Effect = DragDropEffects.All
        End If
    End Sub

    Private Sub lvwItems_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lvwItems.DragDrop
        ' A file drop holds a String array of the dropped paths, which may mix files and folders.
        Dim obj As Object = e.Data.GetData("FileDrop")
        If obj IsNot Nothing Then
            'Get the list of files to be added
            Dim files() As String = CType(obj, String())
            AddItems(files)
        End If
    End Sub

    ''' <summary>
    ''' Changing the selection rebuilds the preview for the new entry.
    ''' </summary>
    Private Sub lvwItems_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwItems.SelectedIndexChanged
        DisplayPreview()
    End Sub

    ''' <summary>
    ''' Opens the Edit dialog with the selected entry's values. On OK it writes back the
    ''' description, path, subfolder flag and destination folder, then saves and refreshes.
    ''' </summary>
    Public Overrides Sub EditButtonClicked()
        If lvwItems.SelectedItems.Count > 0 Then
            Dim id As Integer = Integer.Parse(lvwItems.SelectedItems(0).SubItems(1).Text)
            Dim matches() As DataRow = ds.Tables(0).Select("id = " & id.ToString())
            If matches.Length > 0 Then
                'Get the item to modify
                Dim drEdit As DataRow = matches(0)

                Dim frm As New Edit
                frm.Description = drEdit.Item("description").ToString()
                frm.Path = drEdit.Item("path").ToString()
                frm.IncludeSubFolders = CType(drEdit.Item("includesubdirs"), Boolean)
                ' IsFile is passed to the dialog but not written back, so an entry keeps its
                ' original file or folder type.
                frm.IsFile = CType(drEdit.Item("file"), Boolean)
                frm.iPodDrive = iPodDrive
                frm.DestinationFolder = drEdit.Item("destinationfolder").ToString()
                If frm.ShowDialog() = DialogResult.OK Then
                    drEdit.Item("description") = frm.Description
                    drEdit.Item("path") = frm.Path
                    drEdit.Item("includesubdirs") = frm.IncludeSubFolders
                    drEdit.Item("destinationfolder") = frm.DestinationFolder
                    'Save the dataset
                    Save()
                    'Refresh the listview
                    RefreshData()
                End If
                ' The dialog is disposed whether it was confirmed or cancelled.
                frm.Dispose()
            End If
        End If
    End Sub

    Public Overrides Sub AddButtonClicked()
        ' The first dialog chooses between adding one folder and adding files. The chosen paths
        ' all go through AddItems.
        Dim frm As New SelectFolderOrFile
        If frm.ShowDialog() = DialogResult.OK Then
            'Check to see if it is a folder (they selected "FOLDERS I WANT TO SYNCHRONIZE" radio button)
            If frm.AddFolders = True Then
                'Add a directory
                fbdAdd.Description = textRes.GetString("MSG_SELECT_FOLDERS")

                'Display the Browse Folders dialog
                If fbdAdd.ShowDialog() = DialogResult.OK Then
                    ' The single folder is wrapped in a one-element array so it can use the same
                    ' AddItems path as files, and it skips the multiple-item prompt.
                    Dim newFiles(0) As String
                    newFiles(0) = fbdAdd.SelectedPath
                    Me.AddItems(newFiles)
                End If
            Else
                'Add the files
                ofdAdd.InitialDirectory = System.Environment.GetFolderPath(Environment.SpecialFolder.MyComputer)
                ofdAdd.Title = textRes.GetString("MSG_SELECT_FILES")

                If ofdAdd.ShowDialog() = DialogResult.OK Then
                    ' FileNames holds every file selected in the dialog.
                    Dim newFiles() As String = ofdAdd.FileNames()
                    Me.AddItems(newFiles)
                End If
            End If
        End If
        frm.Dispose()
    End Sub

    ''' <summary>
    ''' A new Settings control is built on every call.
    ''' </summary>
    Public Overrides Function GetSettingsControl() As PluginSettingsControl
        'Return the settings control
        Return New Settings
    End Function

    ''' <summary>
    ''' Scans every synced entry into one combined copy list, copies the files marked for copying to
    ''' the iPod drive, optionally deletes files that no entry produced, and then refreshes the
    ''' preview.
    ''' </summary>
    Public Overrides Sub Synchronize()
        ' Used only to read the RemoveMissingFiles setting, which defaults to "false".
        Dim db As SettingsDB = New SettingsDB()

        ' Both counters count synced entries, not files. currentFile goes up once per entry during
        ' the scan, so while copying the progress stays at the final entry count.
        Dim currentFile As Integer = 0
        Dim totalFiles As Integer = 0
        'Figure out the total number of files that will be copied (cannot find the total directly because we need to verify if the files need to be copied)

        Dim iEnum As IEnumerator
        iEnum = ds.Tables(0).Rows.GetEnumerator()
        Do While iEnum.MoveNext()
            If CType(CType(iEnum.Current, DataRow).Item("sync"), Boolean) = True Then
                totalFiles += 1
            End If
        Loop

        Dim allFilesToCopy As DataSet
        Try
            ' Reset before scanning, so only failures from this run can block the cleanup.
            scanIncomplete = False
            allFilesToCopy = New DataSet

            Dim ienum2 As IEnumerator
            ' The last argument is True, and ProgressCancelled is checked throughout the scan and
            ' the copy loop.
            OnProgressStart(textRes.GetString("MSG_SYNCHRONIZING"), textRes.GetString("MSG_SYNC_FILES"), 0, totalFiles, 0, True)

            ienum2 = ds.Tables(0).Rows.GetEnumerator()
            Dim dr As DataRow
            Do While ienum2.MoveNext()
                dr = CType(ienum2.Current, DataRow)
                'See if the playlist is set to synchronize or if the sync is cancel pending
                If Not ProgressCancelled AndAlso CType(dr.Item("sync"), Boolean) = True Then
                    ' A cancel stops new entries from being scanned, but the files gathered so far
                    ' are still copied below.
                    currentFile += 1
                    Dim description As String = dr.Item("description").ToString()
                    Dim path As String = dr.Item("path").ToString()
                    Dim isFile As Boolean = CType(dr.Item("file"), Boolean)
                    Dim includeSubDirs As Boolean = CType(dr.Item("includesubdirs"), Boolean)
                    Dim destFolder As String = dr.Item("destinationfolder").ToString()
                    ' The destination marker is replaced with the mounted drive before the scan,
                    ' so every row's destination starts with iPodDrive.
                    Dim pos As Integer = destFolder.IndexOf("\")
                    destFolder = iPodDrive & destFolder.Substring(pos + 1)

                    'Get the files to copy
                    Dim dtFiles As DataTable = GetFilesToCopy(path, description, isFile, includeSubDirs, destFolder)

                    'Add all the files to the big DataTable
                    allFilesToCopy.Merge(dtFiles)
                End If
            Loop

            'Copy the files necessary
            If Not allFilesToCopy Is Nothing AndAlso allFilesToCopy.Tables.Count > 0 Then
                Dim newDR As DataRow
                Dim ienum3 As IEnumerator
                ienum3 = allFilesToCopy.Tables(0).Rows.GetEnumerator()
                Do While ienum3.MoveNext()
                    ' A cancel stops the copy before the next file.
                    If ProgressCancelled Then Exit Do
                    newDR = CType(ienum3.Current, DataRow)
                    'Copy the file only if the file doesn't exist or if the file has been modified
                    If CType(newDR.Item("copy"), Boolean) = True Then
                        Dim destPath As String = newDR.Item("destinationpath").ToString()
                        Dim srcPath As String = newDR.Item("sourcepath").ToString()
                        Dim pos As Integer = destPath.IndexOf("\")
                        ' The drive is replaced again so the copy always targets iPodDrive, the
                        ' same way as the replacement before the scan.
                        destPath = iPodDrive & destPath.Substring(pos + 1)

                        'Create the destination folder
                        pos = destPath.LastIndexOf("\")
                        ' Everything before the last backslash is the folder. "E:\P
                        ' Files\Docs\a.txt" gives "E:\P Files\Docs".
                        Dim destFolder As String = destPath.Substring(0, pos)
                        OnProgressUpdate(textRes.GetString("MSG_SYNC_FILES") & System.Environment.NewLine & srcPath, currentFile)

                        ' Missing folders are created first, and CreateDirectory creates any
                        ' missing parent folders too.
                        If Directory.Exists(destFolder) = False Then
                            Directory.CreateDirectory(destFolder)
                        End If

                        ' Overwrite is on because a file marked for copying may already exist in
                        ' an older version.
                        File.Copy(srcPath, destPath, True)
                    End If
                Loop
            End If

            'Clean up any unsynchronize files
            If Not ProgressCancelled AndAlso Not scanIncomplete AndAlso Boolean.Parse(db.GetSetting("FolderFile", "RemoveMissingFiles", "false")) = True Then
                ' Only the default folder is cleaned. The paths in allFilesToCopy start with
                ' iPodDrive, so they match the paths CleanDirectory builds here.
                CleanDirectory(iPodDrive & Application.ProductName & " Files", allFilesToCopy)
            End If

            ' After copying, the preview shows what is still left to copy.
            DisplayPreview()

        Catch ex As Exception
            LogFile.WriteLog("FolderFilePlugin.FolderFile.Synchronize", ex.Message, True, True)
        Finally
            ' Progress display is always stopped, even after an exception.
            OnProgressStop()
        End Try
    End Sub

    ''' <summary>
    ''' Shows or hides the preview list and splitter together. Docking lets the entry list fill the
    ''' space when the preview is hidden and share it when the preview is shown.
    ''' </summary>
    Protected Overrides Sub ShowPreviewChanged()
        'Show the preview
        lvwPreview.Visible = ShowPreview
        splSplitter.Visible = ShowPreview
        If ShowPreview = True Then
            lvwItems.Dock = DockStyle.Top
        Else
            lvwItems.Dock = DockStyle.Fill
        End If

    End Sub

End Class
