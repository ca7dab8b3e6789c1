' Shows the iPod's playlists as a checkable tree and copies the checked ones into the iTunes
' library. On load, and when the host reports a new iPod, the playlist table is read from the iPod
' database and nested by matching each row's parentplaylistid to another row's playlistid; each
' node keeps its DataRow in Tag. Check changes pass down from folders and up to ancestors, guarded
' by the Updating flag. Export clones the tree and walks it top-down, finding or creating a
' matching iTunes folder or playlist under the same parent. It then refills each non-smart
' playlist with library tracks whose name, album and artist equal the iPod song's.
Imports System.ComponentModel
Imports System.IO
Imports System.Reflection
Imports System.Resources
Imports System.Runtime
Imports System.Text
Imports Galsato.Mark.Springfield.Libraries.PluginLibrary

Partial Public Class PlaylistTransfer

    ''' <summary>
    ''' Every user message and progress text is looked up by key in the AppText resources embedded
    ''' in this assembly.
    ''' </summary>
    Private textRes As New ResourceManager("Galsato.Mark.Springfield.Plugins.PlaylistTransferPlugin.AppText", _
        Assembly.GetExecutingAssembly)

#Region "Constructors and Destructors"

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

#End Region

#Region "Form Events"
    ''' <summary>
    ''' The tree is filled as soon as the form loads, so the user sees the mounted iPod's playlists
    ''' without any extra action.
    ''' </summary>
    Private Sub PlaylistTransfer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles MyBase.Load

        GetiPodPlaylists()

    End Sub

    ''' <summary>
    ''' Each Checked assignment also raises trvPlaylists_AfterCheck. With Updating False, that
    ''' handler's folder and ancestor logic runs for every node touched here.
    ''' </summary>
    Private Sub btnSelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectAll.Click

        For Each thisNode As TreeNode In trvPlaylists.Nodes
            thisNode.Checked = True
            CheckAllChildNodes(thisNode, True)
        Next

    End Sub

    ''' <summary>
    ''' Clears every node in the tree, top level first and then each subtree depth-first.
    ''' </summary>
    Private Sub btnUnselectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUnselectAll.Click

        For Each thisNode As TreeNode In trvPlaylists.Nodes
            thisNode.Checked = False
            CheckAllChildNodes(thisNode, False)
        Next

    End Sub

#End Region

#Region "Subs and Functions"

    ''' <summary>
    ''' Sets every descendant of aNode to the given state, depth-first. aNode itself is left for the
    ''' caller to set.
    ''' </summary>
    Private Sub CheckAllChildNodes(ByVal aNode As TreeNode, ByVal Checked As Boolean)
        Dim thisNode As TreeNode

        For Each thisNode In aNode.Nodes

            thisNode.Checked = Checked
            If thisNode.Nodes.Count > 0 Then
                ' If the current child node has child nodes, call the CheckAllChildNodes 
                ' method recursively.
                CheckAllChildNodes(thisNode, Checked)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Only top-level nodes are inspected. This is enough because trvPlaylists_AfterCheck keeps a
    ''' parent checked whenever any of its children is checked.
    ''' </summary>
    Public Overrides Sub CustomButton1Clicked()

        Dim foundPlaylistToExport As Boolean = False
        For Each thisNode As TreeNode In trvPlaylists.Nodes
            If thisNode.Checked = True Then
                foundPlaylistToExport = True
                Exit For
            End If
        Next

        If foundPlaylistToExport Then
            ExportPlaylists()
        Else
            MessageBox.Show(textRes.GetString("MSG_NO_PLAYLISTS_SELECTED"), Application.ProductName, _
            MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

    End Sub

    ''' <summary>
    ''' The tree is cleared before the mount test, so an unmounted iPod leaves it empty rather than
    ''' stale. OnMessageStop sits in Finally so the progress message closes even when reading fails.
    ''' A failure is logged and leaves whatever nodes were already added.
    ''' </summary>
    Private Sub GetiPodPlaylists()

        trvPlaylists.Nodes.Clear()

        If Me.iPodMounted Then

            Me.OnMessageStart(textRes.GetString("MSG_READING_ITUNESDB"), _
                textRes.GetString("MSG_GETTING_PLAYLISTS"), False)

            Try
                ' A new database reader is built on the current iPod, so the table reflects its
                ' present contents.
                Dim ThisiPodDB As New Libraries.PluginLibrary.iTunesDB(Me.iPod)
                Dim PlaylistTable As DataTable = ThisiPodDB.GetPlaylistTable

                'Now remove the podcast playlist
                For Each playlistRow As DataRow In PlaylistTable.Rows
                    ' In VB the literal &HFFFFFFFF is the Integer -1, so this matches a type value
                    ' of -1. Only the first matching row is deleted, because the loop exits
                    ' straight after.
                    If Convert.ToInt32(playlistRow("type")) = &HFFFFFFFF Then
                        playlistRow.Delete()
                        Exit For
                    End If
                Next

                'Okay, time to add children
                Dim rootPlaylist As New TreeNode("root")
                ' This synthetic row is never added to the table. Its playlistid 0 makes rows with
                ' parentplaylistid 0 the top level. Long.MaxValue as its parent keeps it from
                ' matching anything as a child.
                Dim playlistInfo As DataRow = PlaylistTable.NewRow
                playlistInfo("playlistid") = 0
                playlistInfo("parentplaylistid") = Long.MaxValue
                rootPlaylist.Tag = playlistInfo
                ' The "root" node itself never appears; only its children are moved into the tree
                ' view.
                AddChildPlaylistsForTreeNode(rootPlaylist, PlaylistTable)
                For Each playlistNode As TreeNode In rootPlaylist.Nodes
                    trvPlaylists.Nodes.Add(playlistNode) 'add playlist treenode to the tree view
                Next

            Catch ex As Exception
                Libraries.PluginLibrary.LogFile.WriteLog("PlaylistPlugin.Playlist.GetiPodPlaylists", _
                    ex.Message, True, True)
            Finally
                Me.OnMessageStop()
            End Try

        End If

    End Sub

    ''' <summary>
    ''' Each call scans the whole table for rows whose parentplaylistid equals this node's
    ''' playlistid. The work therefore grows with rows times nodes. PlaylistTable is passed ByRef
    ''' but never reassigned.
    ''' </summary>
    Private Sub AddChildPlaylistsForTreeNode(ByVal aTreeNode As TreeNode, ByRef PlaylistTable As DataTable)
        Dim ParentPlaylistInfo As DataRow = CType(aTreeNode.Tag, DataRow)
        'display data: playlist(name) 
        'store data: parentplaylist, playlistid, ismaster, isfolder
        Dim ChildPlaylistInfo As DataRow
        Dim ChildPlaylistNode As TreeNode

        For Each ChildPlaylistInfo In PlaylistTable.Rows

            ' The column values are Objects compared with late binding. For example, a row with
            ' parentplaylistid 0 matches the synthetic root's playlistid 0.
            If ChildPlaylistInfo("parentplaylistid") = ParentPlaylistInfo("playlistid") Then

                ChildPlaylistNode = New TreeNode(ChildPlaylistInfo("name"))
                ChildPlaylistNode.Tag = ChildPlaylistInfo
                ' A row whose parent id equals its own id would match itself at every level.
                ' Skipping recursion for it stops endless nesting.
                If (ChildPlaylistInfo("parentplaylistid") <> ChildPlaylistInfo("playlistid")) Then
                    'find child playlists withing this playlist
                    AddChildPlaylistsForTreeNode(ChildPlaylistNode, PlaylistTable)
                End If

                ' Image 1 in the tree's image list marks folders and image 0 marks ordinary
                ' playlists, for both normal and selected display.
                If CType(ChildPlaylistInfo("isfolder"), Boolean) Then

                    ChildPlaylistNode.ImageIndex = 1
                    ChildPlaylistNode.SelectedImageIndex = 1
                Else

                    ChildPlaylistNode.ImageIndex = 0
                    ChildPlaylistNode.SelectedImageIndex = 0

                End If
                aTreeNode.Nodes.Add(ChildPlaylistNode)

            End If

        Next

    End Sub

    ''' <summary>
    ''' Selects the map rows for PlaylistIndex and looks up each songindex in the song table's index
    ''' column. Each found song is copied into an empty clone of the song table, so the result keeps
    ''' the song columns. Songs missing from the table are skipped. On error it logs and returns
    ''' Nothing, which the caller replaces with an empty table.
    ''' </summary>
    Private Function GetPlaylistSongs(ByVal PlaylistIndex As Integer) As DataTable

        Try
            Dim ThisiPodDB As New Libraries.PluginLibrary.iTunesDB(Me.iPod)
            Dim SongTable As DataTable = ThisiPodDB.GetSongDataTable
            Dim PlaylistSongsTable As DataTable = SongTable.Clone

            Dim PlaylistSongsMapTable As DataTable = ThisiPodDB.GetPlaylistSongTable
            Dim PlaylistSongList() As DataRow = PlaylistSongsMapTable.Select( _
                "playlistindex = " & PlaylistIndex.ToString)
            Dim SongPlaylist As DataRow
            Dim ThisSong As DataRow
            For Each thisPlaylist As DataRow In PlaylistSongList
                SongPlaylist = thisPlaylist
                Dim Songs() As DataRow = SongTable.Select("index = " & SongPlaylist("songindex").ToString)
                If Songs.Length > 0 Then
                    ThisSong = Songs(0)
                    PlaylistSongsTable.Rows.Add(ThisSong.ItemArray)
                End If

            Next

            Return PlaylistSongsTable
        Catch ex As Exception
            ' The error is logged here, so the caller only sees a Nothing result.
            LogFile.WriteLog("ExportPlaylist.GetPlayllistSongs", ex.Message, True, True)

            Return Nothing
        End Try

    End Function

#End Region

#Region "Plugin Form Events"

    ''' <summary>
    ''' The tree is reloaded only while this control sits on a form. A host change before that is
    ''' picked up by the Load handler instead.
    ''' </summary>
    Public Overrides Sub iPodChanged()

        If Me.FindForm IsNot Nothing Then
            GetiPodPlaylists()
        End If

    End Sub

    ''' <summary>
    ''' ParentiTunesPlaylist is Nothing for top-level nodes. For nested calls it is the iTunes
    ''' folder or playlist made or found for the parent node. Unchecked nodes are skipped together
    ''' with their whole subtree. An exception ends work on the remaining siblings at this level
    ''' only; recursive calls catch their own errors.
    ''' </summary>
    Private Sub CreateiTunesPlaylistsForChildrenOf(ByVal ParentTreeNode As TreeNode, _
        ByVal ParentiTunesPlaylist As iTunesLib.IITUserPlaylist)

        Try

            Dim itunesApp As New iTunesLib.iTunesAppClass
            Dim iTunesLibraryPlaylist As iTunesLib.IITLibraryPlaylist = itunesApp.LibraryPlaylist
            Dim iTunesSource As iTunesLib.IITSource = itunesApp.LibrarySource
            LogFile.WriteDebugLog("done with dims")

            For Each thisNode As TreeNode In ParentTreeNode.Nodes

                LogFile.WriteDebugLog("start of For loop")

                Dim ipodPlaylistInfo As DataRow = CType(thisNode.Tag, DataRow)
                Dim ipodPlaylistType As Integer = Convert.ToInt32(ipodPlaylistInfo("type"))

                LogFile.WriteDebugLog("just before If thisnode.checked")

                If thisNode.Checked Then 'User selected this playlist to transfer

                    LogFile.WriteDebugLog("after If thisnode.checked")

                    Dim playlistWasFound As Boolean = False
                    Dim foundiTunesPlaylist As iTunesLib.IITUserPlaylist = Nothing
                    'Find iTunes playlist
                    Dim allitunesPlaylists As iTunesLib.IITPlaylistCollection = iTunesSource.Playlists

                    LogFile.WriteDebugLog("just before for each allitunesplaylists")
                    For Each playlist As iTunesLib.IITPlaylist In allitunesPlaylists

                        LogFile.WriteDebugLog("just before if testing playlist name and kind")
                        ' A match needs the same name, user kind, and the same parent. Both must
                        ' lack a parent at top level, or the iTunes parent's PlaylistId must equal
                        ' ParentiTunesPlaylist's.
                        If playlist.Name = ipodPlaylistInfo("name") AndAlso _
                            playlist.Kind = iTunesLib.ITPlaylistKind.ITPlaylistKindUser Then
                            'playlists can't have same name, but folders can

                            LogFile.WriteDebugLog("after if testing playlist name and kind")
                            'check playlist parent
                            Dim testPlaylist As iTunesLib.IITUserPlaylist = playlist.parent
                            LogFile.WriteDebugLog("before if testing if playlist is nothing")
                            If ParentiTunesPlaylist Is Nothing AndAlso playlist.Parent Is Nothing Then
                                'playlist has root, found it!
                                playlistWasFound = True
                                LogFile.WriteDebugLog("playlist found")
                                foundiTunesPlaylist = playlist
                            ElseIf ParentiTunesPlaylist IsNot Nothing AndAlso playlist.parent IsNot Nothing Then

                                LogFile.WriteDebugLog("playlist not found")

                                If playlist.Parent.PlaylistId = ParentiTunesPlaylist.playlistID() Then

                                    playlistWasFound = True
                                    LogFile.WriteDebugLog("parent found")
                                    foundiTunesPlaylist = playlist

                                End If

                            End If

                        End If

                        LogFile.WriteDebugLog("end if testing playlist name and kind")
                        ' The first matching playlist wins; later ones with the same name and
                        ' parent are not examined.
                        If playlistWasFound Then Exit For
                    Next

                    LogFile.WriteDebugLog("after next")
                    ' When nothing matched, a folder or playlist is created with the iPod name. It
                    ' goes at the top of the library when there is no parent, otherwise inside the
                    ' parent.
                    If Not playlistWasFound Then 'didn't find iTunes Playlist, create one

                        LogFile.WriteDebugLog("playlist not found - handle creating itunes folder or parent playlist")

                        If ipodPlaylistInfo("isfolder") Then

                            If ParentiTunesPlaylist Is Nothing Then

                                foundiTunesPlaylist = itunesApp.CreateFolder(ipodPlaylistInfo("name"))

                            Else

                                foundiTunesPlaylist = ParentiTunesPlaylist.CreateFolder(ipodPlaylistInfo("name"))

                            End If

                        Else

                            If ParentiTunesPlaylist Is Nothing Then

                                foundiTunesPlaylist = itunesApp.CreatePlaylist(ipodPlaylistInfo("name"))

                            Else

                                foundiTunesPlaylist = ParentiTunesPlaylist.CreatePlaylist(ipodPlaylistInfo("name"))

                            End If

                        End If

                    End If

                    LogFile.WriteDebugLog("after creating playlist in itunes")
                    ' Smart playlists keep their own contents. Their checked children are still
                    ' processed by the recursion below.
                    If Not foundiTunesPlaylist.Smart Then 'Only worry about adding tracks if the playlist is not a smart one

                        ' The track collection is 1-based and shrinks on each delete, so removing
                        ' item 1 repeatedly empties it. The playlist then ends up holding only the
                        ' iPod's songs.
                        Do While foundiTunesPlaylist.Tracks.Count > 0

                            foundiTunesPlaylist.Tracks.Item(1).Delete()

                        Loop

                        LogFile.WriteDebugLog("not a smart playlist")

                        Dim iPodPlaylistName As String = ipodPlaylistInfo("name") 'this is needed 
                        LogFile.WriteDebugLog("playlist name = " & iPodPlaylistName)
                        ' The iPod row's index is the value the playlist–song map stores as
                        ' playlistindex.
                        Dim iPodPlaylistIndex As Integer = ipodPlaylistInfo("index")
                        LogFile.WriteDebugLog("playlist index = " & iPodPlaylistIndex.ToString)
                        Dim iPodPlaylistSongs As DataTable = GetPlaylistSongs(iPodPlaylistIndex)
                        ' A failed song lookup becomes an empty table, so the playlist stays
                        ' emptied and processing moves on.
                        If iPodPlaylistSongs Is Nothing Then iPodPlaylistSongs = New DataTable
                        LogFile.WriteDebugLog("got playlist songs")
                        For Each songRow As DataRow In iPodPlaylistSongs.Rows

                            LogFile.WriteDebugLog("Inside For for next playlist song")

                            Dim iPodSongTitle As String = songRow("title").ToString
                            LogFile.WriteDebugLog("track name = " & iPodSongTitle)
                            Dim iPodSongAlbum As String = songRow("album").ToString
                            LogFile.WriteDebugLog("album name = " & iPodSongAlbum)
                            Dim iPodSongArtist As String = songRow("artist").ToString
                            LogFile.WriteDebugLog("artist name = " & iPodSongArtist)

                            ' The progress text shows the playlist name with the current song
                            ' title on the next line.
                            OnMessageUpdate(iPodPlaylistName & Environment.NewLine & iPodSongTitle)

                            'Check to see if itunes contains track.  Add the track from iTunes to the iTunes playlist.
                            'We choose the highest quality file if the ipod file does not match the iTunes one
                            '  Use title, album, and artist to check.

                            Dim foundTracks As iTunesLib.IITTrackCollection = foundiTunesPlaylist.Search(iPodSongTitle, iTunesLib.ITPlaylistSearchField.ITPlaylistSearchFieldSongNames)
                            ' Candidates come from the whole library by song name only. The exact
                            ' three-field match below then narrows them.
                            foundTracks = iTunesLibraryPlaylist.Search(iPodSongTitle, iTunesLib.ITPlaylistSearchField.ITPlaylistSearchFieldSongNames)

                            LogFile.WriteDebugLog("just set foundtracks 2")
                            ' A Nothing result means no candidates, and the song is skipped.
                            If foundTracks IsNot Nothing Then

                                LogFile.WriteDebugLog("foundtracks not nothing 2")
                                Dim TrackFound As Boolean = False
                                For Each iTunesTrack As iTunesLib.IITTrack In foundTracks
                                    ' Title, album and artist must all be equal. For example, the
                                    ' same title from a different album is passed over and the
                                    ' next candidate is tried.
                                    If iTunesTrack.Name = iPodSongTitle AndAlso _
                                        iTunesTrack.Album = iPodSongAlbum AndAlso _
                                        iTunesTrack.Artist = iPodSongArtist Then

                                        'track matches
                                        LogFile.WriteDebugLog("track matches so we will now add it to the playlist")
                                        'Try adding like this (since a user reports this method fixes a bug):
                                        Try

                                            LogFile.WriteDebugLog("about to call foundiTunesPlaylist.addtrack with iTrack")

                                            ' A failure here falls to a second attempt that passes
                                            ' the same track typed as Object.
                                            foundiTunesPlaylist.AddTrack(iTunesTrack)

                                            LogFile.WriteDebugLog("after call to founditunesplaylist.addtrack with iTrack")

                                            TrackFound = True
                                        Catch ex As Exception 'if it doesn't work like that, use the method we've been using
                                            LogFile.WriteDebugLog("error trying to add itrack to playlist: " & ex.Message)
                                            Try

                                                LogFile.WriteDebugLog("about to dim o")

                                                Dim o As Object = iTunesTrack

                                                LogFile.WriteDebugLog("about to call foundiTunesPlaylist.addtrack with o")

                                                foundiTunesPlaylist.AddTrack(o)

                                                LogFile.WriteDebugLog("after call to founditunesplaylist.addtrack with o")

                                                TrackFound = True
                                            Catch ex1 As Exception
                                                LogFile.WriteDebugLog("error in about to dim o try: " & ex1.Message)
                                            End Try
                                        End Try
                                        ' Only one copy is added per iPod song. If both add
                                        ' attempts fail, the loop moves on to the next candidate.
                                        If TrackFound Then Exit For
                                    End If


                                Next

                            End If

                        Next

                    End If

                    LogFile.WriteDebugLog("after If checking if smart playlist")

                    ' Children are processed under the folder or playlist just found or created,
                    ' so the iTunes nesting mirrors the tree.
                    If thisNode.Nodes.Count > 0 Then
                        'recusively call for children

                        LogFile.WriteDebugLog("recusively call for children")

                        CreateiTunesPlaylistsForChildrenOf(thisNode, foundiTunesPlaylist)

                    End If

                End If

            Next

            LogFile.WriteDebugLog("done with main loop in createitunesplaylistforchildrenof")

        Catch ex As Exception

            LogFile.WriteLog("PlaylistPlugin.CreateiTunesPlaylistForChildrenOf", ex.Message, True, True)

        End Try

    End Sub

    ''' <summary>
    ''' Each top-level node is cloned under a detached node, so the walk starts with no iTunes
    ''' parent and never changes the visible tree. A clone carries its subtree, checked states and
    ''' Tag rows.
    ''' </summary>
    Private Sub ExportPlaylists()

        Me.OnMessageStart(textRes.GetString("MSG_TRANSFERRING_PLAYLISTS"), "", False)

        Try

            LogFile.WriteDebugLog("start of exportplaylists")
            Dim CheckedTreeNodes As New TreeNode
            For Each thisNode As TreeNode In trvPlaylists.Nodes

                LogFile.WriteDebugLog("adding node to tree")

                CheckedTreeNodes.Nodes.Add(thisNode.Clone)

            Next

            LogFile.WriteDebugLog("done adding nodes to tree")

            CreateiTunesPlaylistsForChildrenOf(CheckedTreeNodes, Nothing)

            LogFile.WriteDebugLog("after calling intial createitunesplaylistforchildrenof")

        Catch ex As Exception

            ' An error whose message contains this text shows the no-iTunes message; any other
            ' error is logged.
            If ex.Message.IndexOf("not valid or not registered") > -1 Then

                MessageBox.Show(textRes.GetString("MSG_NO_ITUNES"))

            Else

                LogFile.WriteLog("PlaylistPlugin.Playlist.ExportPlaylists", ex.Message, True, True)

            End If

        Finally

            ' Runs whether the export finished or failed, so the progress message always closes.
            Me.OnMessageStop()

        End Try

    End Sub

#End Region

#Region "TreeView Events"

    ''' <summary>
    ''' Set while trvPlaylists_AfterCheck is changing checks. The Checked changes it makes raise the
    ''' event again, and this flag makes those nested calls do nothing.
    ''' </summary>
    Dim Updating As Boolean
    ''' <summary>
    ''' For example, unchecking the only checked playlist in a folder leaves the folder with no
    ''' checked children, so it is unchecked. Its ancestors are then rechecked the same way.
    ''' Checking any playlist checks every ancestor up to the top.
    ''' </summary>
    Private Sub trvPlaylists_AfterCheck(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles trvPlaylists.AfterCheck
        If Me.Updating = False Then
            Me.Updating = True
            Dim ipodInfo As DataRow = CType(e.Node.Tag, DataRow)
            ' Only folders pass their state down; checking an ordinary playlist leaves its
            ' children as they were.
            If ipodInfo("isfolder") Then
                SetTransferStateOfAllChildrenNodes(e.Node)
            End If
            Dim aNode As TreeNode
            Dim checkedChildren As Integer
            ' checkedChildren is not reset per level. A count above zero always checks that
            ' parent, which gives the next level a checked child anyway, so the outcome is the
            ' same.
            aNode = e.Node.Parent()
            Do While aNode IsNot Nothing
                For Each checkedNode As TreeNode In aNode.Nodes
                    If checkedNode.Checked Then
                        checkedChildren += 1
                    End If
                Next
                If checkedChildren > 0 Then
                    aNode.Checked = True
                Else
                    aNode.Checked = False
                End If
                aNode = aNode.Parent()
            Loop
            Me.Updating = False
        End If
    End Sub

    ''' <summary>
    ''' Each child takes its parent's state after the parent is set, so the whole subtree ends up
    ''' matching aNode. It runs only while Updating is True, so these changes do not run the handler
    ''' logic again.
    ''' </summary>
    Private Sub SetTransferStateOfAllChildrenNodes(ByVal aNode As TreeNode)
        Dim thisNode As TreeNode

        For Each thisNode In aNode.Nodes

            thisNode.Checked = aNode.Checked
            If thisNode.Nodes.Count > 0 Then
                ' If the current child node has child nodes, call this 
                ' method recursively.
                SetTransferStateOfAllChildrenNodes(thisNode)
            End If
        Next

    End Sub

#End Region

End Class
