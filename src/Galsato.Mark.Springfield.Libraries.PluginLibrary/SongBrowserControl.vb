''' <summary>
''' Lists the songs of the selected iPod, one playlist at a time, from its track database
''' (iTunesDB). The plugin that hosts it passes on its iPod state and calls iPodChanged; the
''' highlighted songs come back from SelectedSongs. Reading the database is reported through the
''' Message events, which the plugin raises again for the main window.
''' </summary>
Public Class SongBrowserControl

    Public Event MessageStart(ByVal Title As String, ByVal Message As String, ByVal DisplayCancelButton As Boolean)

    Public Event MessageUpdate(ByVal Message As String)

    Public Event MessageStop()

    'Resource Manager (this control's own texts)
    Private textRes As New System.ComponentModel.ComponentResourceManager(GetType(SongBrowserControl))

    Private songTable As DataTable
    Private playlistSongTable As DataTable
    Private songsByIndex As New Dictionary(Of Integer, DataRow)
    Private playlistRows As New List(Of DataRow)
    ''' <summary>
    ''' True while the playlist list is filled, so only a playlist the user picks shows the
    ''' Super Rescue notice.
    ''' </summary>
    Private loadingPlaylists As Boolean = False

    Private _iPod As SharePodLib.IPod
    Private _iPodDrive As String
    Private _iPodMounted As Boolean
    Private _isTouch As Boolean

    <System.ComponentModel.Browsable(False), CLSCompliant(False)> Public Property iPod() As SharePodLib.IPod
        Get
            Return _iPod
        End Get
        Set(ByVal Value As SharePodLib.IPod)
            _iPod = Value
        End Set
    End Property

    <System.ComponentModel.Browsable(False)> Public Property iPodDrive() As String
        Get
            Return _iPodDrive
        End Get
        Set(ByVal Value As String)
            _iPodDrive = Value
        End Set
    End Property

    <System.ComponentModel.Browsable(False)> Public Property iPodMounted() As Boolean
        Get
            Return _iPodMounted
        End Get
        Set(ByVal Value As Boolean)
            _iPodMounted = Value
        End Set
    End Property

    <System.ComponentModel.Browsable(False)> Public Property isTouch() As Boolean
        Get
            Return _isTouch
        End Get
        Set(ByVal Value As Boolean)
            _isTouch = Value
        End Set
    End Property

    ''' <summary>
    ''' Reads the track database of the iPod set in the properties and lists its playlists, the
    ''' first one selected. Without a mounted iPod the lists are left empty.
    ''' </summary>
    Public Sub iPodChanged()

        cboPlaylists.Items.Clear()
        playlistRows.Clear()
        songsByIndex.Clear()
        songTable = Nothing
        playlistSongTable = Nothing
        ShowSongs(Nothing)

        If _iPodMounted AndAlso _iPod IsNot Nothing Then

            RaiseEvent MessageStart(textRes.GetString("MSG_READING_ITUNESDB"), textRes.GetString("MSG_GETTING_SONGS"), False)

            Try
                Dim db As New iTunesDB(_iPod)
                ' iTunesDB shows its own message when the database cannot be read.
                If db.ValidiTunesDB Then
                    songTable = db.GetSongDataTable
                    playlistSongTable = db.GetPlaylistSongTable
                    For Each songRow As DataRow In songTable.Rows
                        songsByIndex(Convert.ToInt32(songRow("index"))) = songRow
                    Next

                    RaiseEvent MessageUpdate(String.Format(textRes.GetString("MSG_LISTING_SONGS"), songTable.Rows.Count))

                    loadingPlaylists = True
                    For Each playlistRow As DataRow In db.GetPlaylistTable.Rows
                        playlistRows.Add(playlistRow)
                        cboPlaylists.Items.Add(playlistRow("name").ToString)
                    Next
                    If cboPlaylists.Items.Count > 0 Then
                        cboPlaylists.SelectedIndex = 0
                    Else
                        ' A database without playlists still lists all its songs.
                        ShowSongs(songTable.Rows)
                    End If
                    loadingPlaylists = False
                End If
            Catch ex As Exception
                LogFile.WriteLog("PluginLibrary.SongBrowserControl.iPodChanged", ex.Message, True, True)
            Finally
                loadingPlaylists = False
                RaiseEvent MessageStop()
            End Try

        End If

    End Sub

    ''' <summary>
    ''' The highlighted songs, in list order, as a new table with the columns of the song table
    ''' (title, artist, album, genre, track, year, bitrate, size, rating, playcount, lastplayed
    ''' ...). It has no rows when nothing is selected.
    ''' </summary>
    Public Function SelectedSongs() As DataTable
        If songTable Is Nothing Then
            Return New DataTable("song")
        End If
        Dim selected As DataTable = songTable.Clone()
        For Each item As ListViewItem In lvwSongs.SelectedItems
            selected.ImportRow(CType(item.Tag, DataRow))
        Next
        Return selected
    End Function

    Private Sub cboPlaylists_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPlaylists.SelectedIndexChanged
        If cboPlaylists.SelectedIndex < 0 Then
            Exit Sub
        End If

        Dim playlistRow As DataRow = playlistRows(cboPlaylists.SelectedIndex)
        Dim playlistIndex As Integer = Convert.ToInt32(playlistRow("index"))

        ' The playlist-song map links a playlist index to song indexes.
        Dim songs As New List(Of DataRow)
        For Each link As DataRow In playlistSongTable.Select("playlistindex = " & playlistIndex.ToString)
            Dim songRow As DataRow = Nothing
            If songsByIndex.TryGetValue(Convert.ToInt32(link("songindex")), songRow) Then
                songs.Add(songRow)
            End If
        Next
        ShowSongs(songs)

        ' Type -1 is the Super Rescue playlist read from the media library; it is explained once
        ' unless the user turned the notice off (also in Preferences).
        If Not loadingPlaylists AndAlso Convert.ToInt32(playlistRow("type")) = -1 Then
            Dim settings As New SettingsDB
            If Convert.ToBoolean(settings.GetSetting(Application.ProductName, "DisplaySuperRecoveryPlaylistMsg", "True")) Then
                Dim info As New SuperRecoveryPlaylistInfo
                info.ShowDialog()
                info.Dispose()
            End If
        End If
    End Sub

    Private Sub ShowSongs(ByVal Songs As IEnumerable)
        lvwSongs.BeginUpdate()
        lvwSongs.Items.Clear()
        If Songs IsNot Nothing Then
            For Each songRow As DataRow In Songs
                Dim item As New ListViewItem(songRow("title").ToString)
                item.SubItems.Add(songRow("artist").ToString)
                item.SubItems.Add(songRow("album").ToString)
                item.SubItems.Add(songRow("genre").ToString)
                item.SubItems.Add(songRow("ratingstars").ToString)
                item.SubItems.Add(songRow("playcount").ToString)
                ' A song never played has no date (the default DateTime).
                If IsDBNull(songRow("lastplayed")) OrElse CDate(songRow("lastplayed")) = Nothing Then
                    item.SubItems.Add("")
                Else
                    item.SubItems.Add(CDate(songRow("lastplayed")).ToString("g"))
                End If
                item.Tag = songRow
                lvwSongs.Items.Add(item)
            Next
        End If
        lvwSongs.EndUpdate()
        ShowSongCount()
    End Sub

    Private Sub ShowSongCount()
        lblSongCount.Text = String.Format(textRes.GetString("TXT_SONG_COUNT"), lvwSongs.Items.Count, lvwSongs.SelectedItems.Count)
    End Sub

    Private Sub lvwSongs_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvwSongs.SelectedIndexChanged
        ShowSongCount()
    End Sub

    Private Sub btnSelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectAll.Click
        lvwSongs.BeginUpdate()
        For Each item As ListViewItem In lvwSongs.Items
            item.Selected = True
        Next
        lvwSongs.EndUpdate()
        lvwSongs.Focus()
        ShowSongCount()
    End Sub

End Class
