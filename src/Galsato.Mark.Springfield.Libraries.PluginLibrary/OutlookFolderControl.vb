' A Windows Forms control that shows the Outlook folder tree with checkboxes and keeps the checked
' folders in an XML file, one file per item type, under the user's application data path. The
' caller sets OutlookNS and OutlookItemType, then calls RefreshFolders, which loads the table of
' checked folders and builds the top-level nodes. Child nodes are built only when a node expands,
' and their check marks come from the table. Checking a node records or removes the folder's store
' and entry IDs, passes the state to its children, saves the file and raises
' FolderSelectionChanged.
Imports System.IO
Imports System.Windows.Forms.Application
Imports System.Windows.Forms.TreeView
Imports System.Windows.Forms.TreeNode
Imports System.Windows.Forms.TreeNodeCollection
Imports Outlook = Microsoft.Office.Interop.Outlook

Public Class OutlookFolderControl

    ''' <summary>
    ''' Raised after a user check change has been recorded in the table and saved.
    ''' </summary>
    Public Event FolderSelectionChanged()

    ' these properties are set by the caller. No default values are created
    ' in this control, only in the control that is using it. That makes it
    ' easier to customize this control in the future


    Private _OutlookApp As Outlook.Application
    Private _OutlookNS As Outlook.NameSpace
    ''' <summary>
    ''' Chooses which subfolders appear below the top-level nodes and which XML file is loaded.
    ''' </summary>
    Private _OutlookItemType As Outlook.OlItemType

    <System.CLSCompliant(False), System.ComponentModel.Browsable(False)> Public Property OutlookApp() As Outlook.Application
        Set(ByVal Value As Outlook.Application)
            _OutlookApp = Value
        End Set
        Get
            OutlookApp = _OutlookApp
        End Get
    End Property

    <System.CLSCompliant(False), System.ComponentModel.Browsable(False)> Public Property OutlookNS() As Outlook.NameSpace
        Set(ByVal Value As Outlook.NameSpace)
            _OutlookNS = Value
        End Set
        Get
            OutlookNS = _OutlookNS
        End Get
    End Property

    <System.CLSCompliant(False), System.ComponentModel.Browsable(False)> Public Property OutlookItemType() As Outlook.OlItemType
        Set(ByVal Value As Outlook.OlItemType)
            _OutlookItemType = Value
        End Set
        Get
            OutlookItemType = _OutlookItemType
        End Get
    End Property

    Private settingsLib As New SettingsDB

    ''' <summary>
    ''' One table with storeid and entryid columns, one row per checked folder; it is Nothing until
    ''' RefreshFolders loads it, so check events before that fail and are logged.
    ''' </summary>
    Private checkedFolderDataSet As DataSet

    ''' <summary>
    ''' Set by GetCheckedFolderDataSet, so Save writes to the file of the item type loaded most
    ''' recently.
    ''' </summary>
    Private dbFile As String

    ''' <summary>
    ''' True while BeforeExpand fills a node, so the check marks it sets to show stored state are
    ''' not written back by AfterCheck.
    ''' </summary>
    Private expanding As Boolean = False

    ''' <summary>
    ''' Throws until RefreshFolders has loaded the dataset.
    ''' </summary>
    <System.ComponentModel.Browsable(False)> Public ReadOnly Property CheckedFolderTable() As DataTable
        Get
            CheckedFolderTable = checkedFolderDataSet.Tables(0)
        End Get
    End Property

    ''' <summary>
    ''' Also saves the selection when the control is validated, for example when focus leaves it.
    ''' </summary>
    Private Sub OutlookFolderControl_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Validated
        Save()
    End Sub

    ''' <summary>
    ''' The schema is written with the data so that ReadXml restores the string columns on the next
    ''' load; write errors are logged, not thrown.
    ''' </summary>
    Private Sub Save()
        Try

            checkedFolderDataSet.WriteXml(dbFile, XmlWriteMode.WriteSchema)

        Catch ex As Exception
            LogFile.WriteLog("PluginLibrary.OutlookFolderControl.Save", ex.Message, True, True)
        End Try
    End Sub

    <CLSCompliant(False)> Public Function GetCheckedFolderDataSet(ByVal OutlookItemType As Outlook.OlItemType) As DataSet
        LogFile.WriteDebugLog("getcheckfolderdataset START")

        ' The enum name sets the file name, for example olContactItem gives
        ' CheckedFolders_olContactItem.xml.
        Dim dbFileName As String = "CheckedFolders_" & OutlookItemType.ToString & ".xml"
        Dim dataPath As String = Application.UserAppDataPath

        LogFile.WriteDebugLog("dbfilename=" & dbFileName)
        LogFile.WriteDebugLog("datapath=" & dataPath)
        dbFile = dataPath & "\" & dbFileName
        LogFile.WriteDebugLog("dbfile=" & dbFile)

        ' create dataset for checked folders conifiguration

        Dim ds As DataSet = New DataSet("checkedfolderds")

        If File.Exists(dbFile) Then

            LogFile.WriteDebugLog("about to read dbfile")
            ds.ReadXml(dbFile)
            LogFile.WriteDebugLog("about to ugpradedata")
            UpgradeData(ds)
            LogFile.WriteDebugLog("done upgrading data")

        Else
            LogFile.WriteDebugLog("dbfile doesn't exist - create new table")

            Dim dt As DataTable = New DataTable("v" & Me.ProductVersion.Replace(".", "_"))
            dt.Columns.Add("storeid", Type.GetType("System.String"))
            dt.Columns.Add("entryid", Type.GetType("System.String"))

            ds.Tables.Add(dt)
            LogFile.WriteDebugLog("table created")

        End If

        LogFile.WriteDebugLog("about to return from getcheckedfolderdataset")

        Return ds

    End Function

    ''' <summary>
    ''' Only the first table is renamed to the current version's name; its rows and columns are kept
    ''' as read.
    ''' </summary>
    Private Sub UpgradeData(ByVal ds As DataSet)

        Dim tablename As String = "v" & Me.ProductVersion.Replace(".", "_")

        ' A file that holds no table makes Tables(0) throw, and RefreshFolders logs the error.
        If ds.Tables(0).TableName <> tablename Then
            ds.Tables(0).TableName = tablename
        End If

    End Sub


#Region "Refresh Folders"

    ''' <summary>
    ''' Does nothing until OutlookNS is set, and it logs any error instead of throwing.
    ''' </summary>
    Public Sub RefreshFolders()

        Try
            If Not OutlookNS Is Nothing Then
                checkedFolderDataSet = GetCheckedFolderDataSet(OutlookItemType)
                GetParentFolders()
            End If
        Catch ex As Exception
            LogFile.WriteLog("OutlookFolderControl.RefreshFolders", ex.Message, True, True)
        End Try

    End Sub

    Public Sub GetParentFolders()

        ' The namespace's top-level folders are the stores, which become the root nodes.
        Dim olFolders As Outlook.Folders = CType(OutlookNS, Outlook._NameSpace).Folders

        trvFolders.Nodes.Clear()

        For Each olFolder As Outlook.MAPIFolder In olFolders

            Try

                ' Only stores with subfolders are shown. The placeholder child gives the node an
                ' expand button, so BeforeExpand can fill it on demand. A store that throws is
                ' skipped without logging.
                If CType(olFolder.Folders, Outlook._Folders).Count > 0 Then
                    Dim tn As New TreeNode(olFolder.Name)
                    tn.ImageIndex = 0
                    tn.SelectedImageIndex = 0
                    tn.Tag = olFolder
                    tn.Nodes.Add("dummy node")
                    trvFolders.Nodes.Add(tn)
                End If

            Catch
                ' do nothing
            End Try

        Next

    End Sub


#End Region

    Private Sub trvFolders_AfterCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles trvFolders.AfterCheck
        LogFile.WriteDebugLog("start of trvFolders_AfterCheck")

        If Not expanding Then

            Try
                LogFile.WriteDebugLog("about to expand node")
                ' Expanding first builds the child nodes, so the loop below has children to pass
                ' the check state to.
                e.Node.Expand()
                LogFile.WriteDebugLog("node expanded")
                Dim olFolder As Outlook.MAPIFolder = e.Node.Tag
                LogFile.WriteDebugLog("dimmed f")
                Dim thisFolderID As String = olFolder.StoreID & "|" & olFolder.EntryID
                LogFile.WriteDebugLog("thisfolderid = " & thisFolderID)
                ' Looks up this folder's row. If several rows match, only the first is deleted.
                Dim dra() As DataRow = checkedFolderDataSet.Tables(0).Select("storeid = '" & olFolder.StoreID & "' AND entryid = '" & olFolder.EntryID & "'")
                LogFile.WriteDebugLog("just dimmed dra")
                Dim found As Boolean = (dra.GetLength(0) > 0)
                LogFile.WriteDebugLog("found=" & found.ToString)

                ' Together the two tests make the change idempotent: checking a folder already
                ' stored, or unchecking one that is absent, leaves the table unchanged.
                If found And Not e.Node.Checked Then
                    LogFile.WriteDebugLog("about to delete dra(0)")
                    dra(0).Delete()
                End If


                If Not found And e.Node.Checked Then
                    LogFile.WriteDebugLog("about to add new object to dataset")

                    checkedFolderDataSet.Tables(0).Rows.Add(New Object() {olFolder.StoreID, olFolder.EntryID})

                End If


                LogFile.WriteDebugLog("about to go to For loop")

                ' Each child's Checked change raises AfterCheck with expanding False, so the state
                ' cascades through the whole subtree, with each level expanding, recording and
                ' saving in turn.
                For Each tn As TreeNode In e.Node.Nodes
                    LogFile.WriteDebugLog("about to set node to checked")
                    tn.Checked = e.Node.Checked
                Next

                LogFile.WriteDebugLog("after for loop")

                ' Saves after every check, including each cascaded one.
                Save()

                LogFile.WriteDebugLog("after save")
                RaiseEvent FolderSelectionChanged()
                LogFile.WriteDebugLog("after raiseevent")
            Catch ex As Exception
                LogFile.WriteLog("OutlookContact", ex.Message, True, True)
            End Try

            LogFile.WriteDebugLog("after try")

        End If

        LogFile.WriteDebugLog("end of aftercheck sub")

    End Sub

    Private Sub trvFolders_BeforeExpand(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles trvFolders.BeforeExpand
        LogFile.WriteDebugLog("start of beforexpand")

        Try

            Cursor.Current = Cursors.WaitCursor

            ' Tag holds the MAPIFolder stored when the node was built.
            Dim olFolder As Outlook.MAPIFolder = e.Node.Tag
            LogFile.WriteDebugLog("just dimmed f")
            expanding = True

            ' Removes the placeholder and any earlier children, so the children are rebuilt from
            ' Outlook on each expansion.
            e.Node.Nodes.Clear()
            LogFile.WriteDebugLog("cleared nodes")

            For Each fld As Outlook.MAPIFolder In olFolder.Folders
                Try
                    LogFile.WriteDebugLog("top of for loop")

                    Dim skip As Boolean = False

                    ' Only subfolders whose default item type matches the configured type are
                    ' listed; the others and their whole subtrees are not shown.
                    If fld.DefaultItemType = OutlookItemType Then
                        LogFile.WriteDebugLog("is outlookitemtype")

                        Dim tn As New TreeNode(fld.Name)

                        ' The icon follows the item type, for example image 3 for contacts. For
                        ' any other type the generic folder icon 0 is used, and the folder is
                        ' dropped if it has no subfolders.
                        Select Case fld.DefaultItemType
                            Case Outlook.OlItemType.olMailItem
                                tn.ImageIndex = 1
                                tn.SelectedImageIndex = 1
                            Case Outlook.OlItemType.olAppointmentItem
                                tn.ImageIndex = 2
                                tn.SelectedImageIndex = 2
                            Case Outlook.OlItemType.olContactItem
                                tn.ImageIndex = 3
                                tn.SelectedImageIndex = 3
                            Case Outlook.OlItemType.olTaskItem
                                tn.ImageIndex = 4
                                tn.SelectedImageIndex = 4
                            Case Outlook.OlItemType.olNoteItem
                                tn.ImageIndex = 5
                                tn.SelectedImageIndex = 5
                            Case Else
                                If CType(fld.Folders, Outlook._Folders).Count > 0 Then
                                    tn.ImageIndex = 0
                                    tn.SelectedImageIndex = 0
                                Else
                                    skip = True
                                End If
                        End Select

                        If Not skip Then
                            LogFile.WriteDebugLog("not skip")
                            tn.Tag = fld

                            ' The placeholder is added only where subfolders exist. Expanding it
                            ' can still show nothing if none of them match the item type.
                            If CType(fld.Folders, Outlook._Folders).Count > 0 Then
                                LogFile.WriteDebugLog("about to add dummy node")
                                tn.Nodes.Add("dummy node")
                            End If

                            LogFile.WriteDebugLog("about to add node")
                            e.Node.Nodes.Add(tn)

                            LogFile.WriteDebugLog("ab out to select recs")

                            Dim dra() As DataRow = checkedFolderDataSet.Tables(0).Select("storeid = '" & fld.StoreID & "' AND entryid = '" & fld.EntryID & "'")

                            Dim checkedNode As Boolean = (dra.GetLength(0) > 0)
                            LogFile.WriteDebugLog("checkednode = " & checkedNode.ToString)

                            ' This change happens while expanding is True, so AfterCheck ignores
                            ' it and the table is not rewritten.
                            If tn.Checked <> checkedNode Then

                                tn.Checked = checkedNode

                            End If
                            LogFile.WriteDebugLog("after endif")

                        End If

                    End If

                Catch ex As Exception
                    ' A failing subfolder is logged and the loop continues with the next one.
                    LogFile.WriteLog("OutlookFolderControl.BeforeExpand", ex.Message)
                End Try

            Next

        Catch ex As Exception
            LogFile.WriteLog("OutlookFolderControl.BeforeExpand", ex.Message)
        Finally
            ' Errors while filling the node are logged. The flag and cursor are still
            ' reset.
            expanding = False
            Cursor.Current = Cursors.Default

        End Try

        LogFile.WriteDebugLog("about to return from beforeexpand")

    End Sub


End Class
