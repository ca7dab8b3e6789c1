' Loads an iPod's track and playlist database into an in-memory DataSet with three tables, song,
' playlist and playlistsong, and can also write a zlib-compressed copy of that database file. The
' constructor prefers iTunesCDB over iTunesDB and reads the leading mhbd header to learn how many
' bytes follow it. It turns that body into a memory stream, inflating it first for iTunesCDB,
' builds the empty tables, then walks the body chunk by chunk. Each 4-byte tag goes to a Read
' method that consumes that chunk's fields through the shared br reader. The flags readingSongs,
' startedSong, startedPlaylist and finishedPlaylist carry state between chunks and decide when a
' pending row is added. Songs from a MediaLibrary.sqlitedb on the device, if present, are then
' appended under one extra playlist.
Imports zlib
Imports System.Text
Imports System.Data.SQLite
Imports System.Windows.Forms
Imports SharePodLib

Public Class iTunesDB

    ''' <summary>
    ''' Copies the device database into DestinationPath as a zlib-deflated file and returns the new
    ''' file's full path, or an empty string after showing the error in a message box. It works on
    ''' the raw file, so an iTunesCDB is copied whole, header included, and compressed again. The
    ''' file name is built by plain string joining with a backslash, so DestinationPath should not
    ''' end in a separator.
    ''' </summary>
    <System.CLSCompliant(False)> _
    Shared Function CompressiTunesDB(ByVal iPod As IPod, ByVal DestinationPath As String) As String

        Dim strDBName As String = ""
        Dim strDBPath As String

        Try
            ' iTunesCDB wins when both files exist, matching the choice made by the constructor.
            Dim strITunesCDBPath As String = System.IO.Path.Combine(iPod.FileSystem.ITunesFolderPath, "iTunesCDB")
            If iPod.FileSystem.FileExists(strITunesCDBPath) Then
                strDBPath = strITunesCDBPath
            Else
                strDBPath = System.IO.Path.Combine(iPod.FileSystem.ITunesFolderPath, "iTunesDB")
            End If


            Dim s As System.IO.Stream = iPod.FileSystem.OpenFile(strDBPath, IO.FileAccess.Read)
            ' Example: with an iTunesDB source the output is DestinationPath\iTunesDB_copy.zlib.
            ' FileMode.Create below overwrites any earlier copy of the same name.
            strDBName = DestinationPath & "\" & System.IO.Path.GetFileName(strDBPath) & "_copy.zlib"
            Dim fs As System.IO.FileStream = Nothing
            Dim fsout As zlib.ZOutputStream = Nothing
            Try
                fs = New System.IO.FileStream(strDBName, IO.FileMode.Create)
                ' Given a compression level, the ZOutputStream deflates whatever is written to it
                ' and passes the result on to fs.
                fsout = New zlib.ZOutputStream(fs, zlib.zlibConst.Z_DEFAULT_COMPRESSION)
                CopyStream(s, fsout)
            Finally
                ' The zlib stream is closed before the file stream so that its final compressed
                ' block is written out while the file is still open.
                If fsout IsNot Nothing Then fsout.Close()
                If fs IsNot Nothing Then fs.Close()
                s.Close()
            End Try

        Catch ex As Exception
            ' Resetting the name here makes the empty string the failure signal even if the output
            ' file was already created.
            strDBName = ""
            MessageBox.Show(ex.Message, "CopyiTunesDB")
        End Try

        Return strDBName

    End Function

    ''' <summary>
    ''' Pumps input into output in 1 MiB blocks until Read returns 0, writing exactly the count each
    ''' Read reports, so short reads are handled. Neither stream is closed or rewound here. Callers
    ''' own both streams and must position input where copying should start.
    ''' </summary>
    Shared Sub CopyStream(ByRef input As System.IO.Stream, ByRef output As System.IO.Stream)
        Dim bufferSize As Integer = 1024 * 1024
        Dim buffer(bufferSize - 1) As Byte
        Dim read As Integer = input.Read(buffer, 0, bufferSize)
        Do While (read > 0)
            output.Write(buffer, 0, read)
            read = input.Read(buffer, 0, bufferSize)
        Loop
    End Sub

    ''' <summary>
    ''' Scratch buffer that receives every skipped field. Its contents are only ever read right
    ''' after a one-byte read that fills it.
    ''' </summary>
    Private junkBytes As Byte()
    ''' <summary>
    ''' Reader shared by every Read method. It is positioned at the next unread byte of the database
    ''' body, so the methods must be called in the order their chunks appear.
    ''' </summary>
    Private br As System.IO.BinaryReader
    ''' <summary>
    ''' True between an mhlt chunk and the next mhlp chunk. While set, mhit and mhod chunks fill
    ''' song rows, and otherwise mhod titles name playlists.
    ''' </summary>
    Private readingSongs As Boolean = False
    ''' <summary>
    ''' Set by the first mhod after an mhit. It marks that songRow holds data still waiting to be
    ''' added to the song table.
    ''' </summary>
    Private startedSong As Boolean = False
    ''' <summary>
    ''' Set once a playlist's title has been read. It means playlistRow must be added before a new
    ''' playlist row replaces it.
    ''' </summary>
    Private startedPlaylist As Boolean = False
    ''' <summary>
    ''' Set the first time an mhlp closes a started playlist and never cleared. After that, neither
    ''' the mhyp case nor the final flush adds playlist rows.
    ''' </summary>
    Private finishedPlaylist As Boolean = False
    Private ds As DataSet
    Private songRow As DataRow
    Private playlistRow As DataRow
    Private playlistSongRow As DataRow
    ''' <summary>
    ''' Running playlist number, bumped by each mhyp chunk and by the media-library playlist. It is
    ''' stored in playlist.index and copied into playlistsong.playlistindex.
    ''' </summary>
    Private playlistIndex As Integer = 0
    ''' <summary>
    ''' Largest song index seen so far. The media-library songs are numbered above it so their
    ''' indexes don't collide with iTunesDB songs.
    ''' </summary>
    Private highSongIndex As Integer = 0
    ''' <summary>
    ''' Becomes True only when the constructor reaches its end without an exception escaping. The
    ''' Read methods catch their own errors, so it can be True even when single chunks failed to
    ''' parse.
    ''' </summary>
    Private _ValidiTunesDB As Boolean = False
    Private playCountsFileExists As Boolean = False
    Private brPlayCounts As System.IO.BinaryReader
    Private playCountsEntryLength As Integer = 0
    ''' <summary>
    ''' Title of the playlist whose type byte is 1, captured by ReadMhod.
    ''' </summary>
    Private iPodName As String = ""
    ''' <summary>
    ''' True once a media-library query has been built, even if it later returns no rows.
    ''' </summary>
    Private hasMediaLibraryDB As Boolean = False

    ''' <summary>
    ''' Builds the whole DataSet in one pass: database body, then chunk walk, then media library.
    ''' Any exception escaping these steps is logged and shown, and leaves ValidiTunesDB False.
    ''' </summary>
    <System.CLSCompliant(False)> _
    Sub New(ByVal iPod As IPod)

        Try

            LogFile.WriteDebugLog("iTunesDB New")

            hasMediaLibraryDB = False
            Dim strITunesCDBPath As String = System.IO.Path.Combine(iPod.FileSystem.ITunesFolderPath, "iTunesCDB")

            LogFile.WriteDebugLog("itunesCDBPath=" & strITunesCDBPath)

            If iPod.FileSystem.FileExists(strITunesCDBPath) Then
                LogFile.WriteDebugLog("itunescdbpath file exists")

                'declare local variables
                Dim copyBytes As Byte()

                Dim compBytes As Byte()
                Dim fsCDB As System.IO.Stream = iPod.FileSystem.OpenFile(strITunesCDBPath, IO.FileAccess.Read)
                LogFile.WriteDebugLog("just did openfile on itunesdbfilestream")

                ' ReadMhbdX consumes the mhbd header through br, so the bytes read next are the
                ' body that follows it.
                br = New System.IO.BinaryReader(fsCDB)
                LogFile.WriteDebugLog("defined br")
                ' f1 is the count of bytes after the header, as computed by ReadMhbdX.
                Dim f1 As Integer = ReadMhbdX()
                LogFile.WriteDebugLog("i = " & f1.ToString)
                compBytes = New Byte(f1 - 1) {}
                br.Read(compBytes, 0, f1)
                LogFile.WriteDebugLog("just did read")

                br.Close()
                fsCDB.Close()

                LogFile.WriteDebugLog("closed br and filestream")
                Dim ms1 As New System.IO.MemoryStream(compBytes)
                ms1.Seek(0, IO.SeekOrigin.Begin)
                LogFile.WriteDebugLog("did seek to begin")
                Dim ms2 As New System.IO.MemoryStream
                ' Created without a compression level, this ZOutputStream inflates what is written
                ' to it, so ms2 receives the uncompressed body.
                Dim zOut As New ZOutputStream(ms2)
                ' VB array bounds are inclusive, so the array holds one more byte than ms1. Only
                ' the count actually read, offset, is passed on to the zlib stream.
                copyBytes = New Byte(CInt(ms1.Length)) {}
                Dim offset As Integer = ms1.Read(copyBytes, 0, CInt(ms1.Length))
                zOut.Write(copyBytes, 0, offset)
                ' finish flushes any inflated output still held by the zlib stream into ms2.
                ' Without it the tail of the body could be missing.
                zOut.finish()

                ms1.Close()

                LogFile.WriteDebugLog("about to seek to begin")
                ' ms2 was just written to and sits at its end, so it is rewound before the chunk
                ' walk reads it from the start. It is left open because br now reads from it.
                ms2.Seek(0, IO.SeekOrigin.Begin)
                LogFile.WriteDebugLog("about to set br")
                br = New System.IO.BinaryReader(ms2)

                LogFile.WriteDebugLog("set br")
            Else
                LogFile.WriteDebugLog("no itunescdb so we will read itunesdb")

                LogFile.WriteDebugLog("about to do openfile on: " & System.IO.Path.Combine(iPod.FileSystem.ITunesFolderPath, "iTunesDB"))

                Dim dbBytes As Byte()
                Dim fsDB As System.IO.Stream = iPod.FileSystem.OpenFile(System.IO.Path.Combine(iPod.FileSystem.ITunesFolderPath, "iTunesDB"), IO.FileAccess.Read)
                LogFile.WriteDebugLog("about to define br")

                br = New System.IO.BinaryReader(fsDB)
                LogFile.WriteDebugLog("about to readmhbdx")

                ' Same header step as the iTunesCDB branch. The stored body here is not
                ' compressed, so it is copied as-is.
                Dim f1 As Integer = ReadMhbdX()
                LogFile.WriteDebugLog("f1 = " & f1.ToString)
                dbBytes = New Byte(f1 - 1) {}
                ' The read goes to fsDB directly; br has read only the header bytes it was asked
                ' for, so the stream is positioned at the body.
                fsDB.Read(dbBytes, 0, f1)
                LogFile.WriteDebugLog("just read bytes")
                br.Close()
                fsDB.Close()

                LogFile.WriteDebugLog("closed br and filestream")
                ' The body is held in memory so the file can be closed before parsing starts.
                Dim ms1 As New System.IO.MemoryStream(dbBytes)
                br = New System.IO.BinaryReader(ms1)
                LogFile.WriteDebugLog("just set new binaryreader")

            End If

            'create our dataset and our tables
            CreateDataset()

            LogFile.WriteDebugLog("about to call processitunesdb")
            'process our database file
            ProcessiTunesDB(br)

            LogFile.WriteDebugLog("after call to processitunesdb")

            br.Close()

            LogFile.WriteDebugLog("br closed")

            ' The media library is read after the chunk walk because it numbers its songs from
            ' highSongIndex and its playlist from playlistIndex, both left there by
            ' ProcessiTunesDB.
            ProcessMediaLibrary(iPod)

            _ValidiTunesDB = True

        Catch ex As Exception
            LogFile.WriteDebugLog("itunesdb_1p exception: " & ex.Message)
            MessageBox.Show(ex.Message, "iTunesDB_1P")
        End Try
    End Sub

    ''' <summary>
    ''' Builds the three empty tables. song.index is joined to playlistsong.songindex, and
    ''' playlist.index to playlistsong.playlistindex, by value only, since no relations, keys or
    ''' uniqueness constraints are declared. Duplicate indexes are therefore accepted.
    ''' </summary>
    Private Sub CreateDataset()

        Dim dt As DataTable

        ds = New DataSet()

        'song table
        dt = New DataTable("song")
        dt.Columns.Add("title", Type.GetType("System.String"))
        dt.Columns.Add("path", Type.GetType("System.String"))
        dt.Columns.Add("album", Type.GetType("System.String"))
        dt.Columns.Add("artist", Type.GetType("System.String"))
        dt.Columns.Add("genre", Type.GetType("System.String"))
        dt.Columns.Add("track", Type.GetType("System.Int32"))
        dt.Columns.Add("year", Type.GetType("System.Int32"))
        dt.Columns.Add("bitrate", Type.GetType("System.Int32"))
        dt.Columns.Add("size", Type.GetType("System.Int64"))
        ' Song number read from the mhit chunk, or assigned upward from highSongIndex for
        ' media-library rows.
        dt.Columns.Add("index", Type.GetType("System.Int32"))
        dt.Columns.Add("rating", Type.GetType("System.Int32"))
        dt.Columns.Add("totaltracks", Type.GetType("System.Int32"))
        dt.Columns.Add("volumeadjustment", Type.GetType("System.Int32"))
        dt.Columns.Add("playcount", Type.GetType("System.Int32"))
        dt.Columns.Add("cd", Type.GetType("System.Int32"))
        dt.Columns.Add("totalcds", Type.GetType("System.Int32"))
        dt.Columns.Add("priorrating", Type.GetType("System.Int32"))
        dt.Columns.Add("ratingstars", Type.GetType("System.String"))
        dt.Columns.Add("lastplayed", Type.GetType("System.DateTime"))
        dt.Columns.Add("lastmodified", Type.GetType("System.DateTime"))
        dt.Columns.Add("starttime", Type.GetType("System.Int32"))
        dt.Columns.Add("endtime", Type.GetType("System.Int32"))
        dt.Columns.Add("excludefromshuffle", Type.GetType("System.Int32"))
        dt.Columns.Add("rememberbookmark", Type.GetType("System.Int32"))
        dt.Columns.Add("ismovie", Type.GetType("System.Int32"))
        dt.Columns.Add("mediatype", Type.GetType("System.Int32"))
        dt.Columns.Add("seasonnumber", Type.GetType("System.Int32"))
        dt.Columns.Add("episodenumber", Type.GetType("System.Int32"))
        dt.Columns.Add("filetype", Type.GetType("System.String"))
        dt.Columns.Add("eqsetting", Type.GetType("System.String"))
        dt.Columns.Add("comment", Type.GetType("System.String"))
        dt.Columns.Add("category", Type.GetType("System.String"))
        dt.Columns.Add("composer", Type.GetType("System.String"))
        dt.Columns.Add("grouping", Type.GetType("System.String"))
        dt.Columns.Add("descriptiontext", Type.GetType("System.String"))
        dt.Columns.Add("subtitle", Type.GetType("System.String"))
        dt.Columns.Add("show", Type.GetType("System.String"))
        dt.Columns.Add("episodenumberstring", Type.GetType("System.String"))
        dt.Columns.Add("tvnetwork", Type.GetType("System.String"))
        dt.Columns.Add("iscompilation", Type.GetType("System.Int32"))
        ' 0 for rows parsed from iTunesDB or iTunesCDB, 1 for rows taken from the media library.
        dt.Columns.Add("dbsource", Type.GetType("System.Int32"))
        ds.Tables.Add(dt)

        LogFile.WriteDebugLog("setup columns")

        '2nd table playlist
        dt = New DataTable("playlist")
        dt.Columns.Add("index", Type.GetType("System.Int32"))
        dt.Columns.Add("type", Type.GetType("System.Int32"))
        dt.Columns.Add("songcount", Type.GetType("System.Int32"))
        dt.Columns.Add("name", Type.GetType("System.String"))
        dt.Columns.Add("parentplaylistid", Type.GetType("System.Int64"))
        dt.Columns.Add("playlistid", Type.GetType("System.Int64"))
        dt.Columns.Add("isfolder", Type.GetType("System.Boolean"))
        ds.Tables.Add(dt)

        LogFile.WriteDebugLog("created playlist table")

        '3rd table playlistsong
        dt = New DataTable("playlistsong")
        dt.Columns.Add("playlistindex", Type.GetType("System.Int32"))
        dt.Columns.Add("songindex", Type.GetType("System.Int32"))
        ds.Tables.Add(dt)

        LogFile.WriteDebugLog("created playlistsong table")

    End Sub

    ''' <summary>
    ''' Copies MediaLibrary.sqlitedb from the device to the user's application data folder and opens
    ''' the copy read-only. Each item with a non-zero base_location_id becomes a song row, and all
    ''' of them are listed in one extra playlist. Does nothing when the file is missing. Errors are
    ''' logged and shown, not rethrown, so the constructor still marks the database valid.
    ''' </summary>
    Private Sub ProcessMediaLibrary(ByVal iPod As IPod)

        Try

            Dim strMLDBFilePath As String = System.IO.Path.Combine(iPod.FileSystem.ITunesFolderPath, "MediaLibrary.sqlitedb")

            Dim strMLDBCopyPath As String

            If iPod.FileSystem.FileExists(strMLDBFilePath) Then
                Dim s As System.IO.Stream = iPod.FileSystem.OpenFile(strMLDBFilePath, IO.FileAccess.Read)
                ' The copy overwrites any earlier copy of the same name, because FileMode.Create
                ' truncates.
                strMLDBCopyPath = System.IO.Path.Combine(Application.UserAppDataPath, System.IO.Path.GetFileName(strMLDBFilePath))
                Dim fs As System.IO.FileStream = Nothing
                Try
                    fs = New System.IO.FileStream(strMLDBCopyPath, IO.FileMode.Create)
                    CopyStream(s, fs)
                Finally
                    If fs IsNot Nothing Then fs.Close()
                    s.Close()
                End Try
                If System.IO.File.Exists(strMLDBCopyPath) Then
                    Dim strCN As String = "Data Source=" & strMLDBCopyPath & ";Read Only=True;"
                    Using cn As New SQLite.SQLiteConnection(strCN)
                        Dim playlistDatasetSongCount As Integer = 0

                        Try
                            cn.Open()

                            ' Whether an item_store table exists decides which query is used. With
                            ' it, the playback and video columns come from item_playback and
                            ' item_video. Without it, they come from item_extra, and the location
                            ' kind is joined through item instead of item_extra.
                            Dim sqlcmd As New SQLite.SQLiteCommand("SELECT name FROM sqlite_master WHERE type='table' AND name='item_store'", cn)
                            Dim cmdReader As SQLite.SQLiteDataReader = sqlcmd.ExecuteReader()
                            Dim sql As String
                            Dim val2, val3 As Integer

                            ' The probe reader is closed before the main query runs on the same
                            ' connection.
                            If cmdReader.HasRows Then
                                cmdReader.Close()
                                sql = "SELECT "
                                sql &= "i.item_pid, "
                                sql &= "i.disc_number, "
                                sql &= "i.track_number,"
                                sql &= "ie.title,"
                                sql &= "ie.disc_count,"
                                sql &= "ie.track_count,"
                                sql &= "ie.location,"
                                sql &= "ie.date_created,"
                                sql &= "ie.file_size,"
                                sql &= "ie.media_kind,"
                                sql &= "ie.date_modified,"
                                sql &= "ie.year,"
                                sql &= "ie.content_rating,"
                                sql &= "s.remember_bookmark,"
                                sql &= "pb.start_time_ms,"
                                sql &= "pb.stop_time_ms,"
                                sql &= "pb.relative_volume,"
                                sql &= "pb.eq_preset,"
                                sql &= "ie.is_compilation,"
                                sql &= "v.season_number,"
                                sql &= "v.episode_id,"
                                sql &= "v.network_name,"
                                sql &= "pb.bit_rate,"
                                sql &= "ie.comment, "
                                sql &= "ie.grouping, "
                                sql &= "ie.description_long, "
                                sql &= "v.network_name, "
                                sql &= "ia.item_artist,"
                                sql &= "ia.series_name,"
                                sql &= "s.has_been_played,"
                                sql &= "s.date_played,"
                                sql &= "s.play_count_user,"
                                sql &= "s.play_count_recent,"
                                sql &= "s.bookmark_time_ms,"
                                sql &= "s.user_rating,"
                                sql &= "a.album,"
                                sql &= "cm.composer,"
                                sql &= "g.genre,"
                                sql &= "bl.path, "
                                sql &= "lk.kind, "
                                sql &= "i.base_location_id "
                                sql &= "FROM item i "
                                sql &= "INNER JOIN item_extra ie ON ie.item_pid = i.item_pid "
                                sql &= "LEFT OUTER JOIN item_artist ia ON ia.item_artist_pid = i.item_artist_pid "
                                sql &= "LEFT OUTER JOIN item_stats s ON s.item_pid = i.item_pid "
                                sql &= "LEFT OUTER JOIN item_playback pb ON pb.item_pid = i.item_pid "
                                sql &= "LEFT OUTER JOIN item_video v ON v.item_pid = i.item_pid "
                                sql &= "LEFT OUTER JOIN composer cm ON cm.composer_pid = i.composer_pid "
                                sql &= "LEFT OUTER JOIN album a ON a.album_pid = i.album_pid "
                                sql &= "LEFT OUTER JOIN genre g ON g.genre_id = i.genre_id "
                                sql &= "LEFT OUTER JOIN base_location bl ON bl.base_location_id = i.base_location_id "
                                sql &= "LEFT OUTER JOIN location_kind lk ON lk.location_kind_id = ie.location_kind_id "
                            Else
                                sql = "SELECT "
                                sql &= "i.item_pid, "
                                sql &= "i.disc_number, "
                                sql &= "i.track_number,"
                                sql &= "ie.title,"
                                sql &= "ie.disc_count,"
                                sql &= "ie.track_count,"
                                sql &= "ie.location,"
                                sql &= "ie.date_created,"
                                sql &= "ie.file_size,"
                                sql &= "ie.media_kind,"
                                sql &= "ie.date_modified,"
                                sql &= "ie.year,"
                                sql &= "ie.content_rating,"
                                sql &= "ie.remember_bookmark,"
                                sql &= "ie.start_time_ms,"
                                sql &= "ie.stop_time_ms,"
                                sql &= "ie.relative_volume,"
                                sql &= "ie.eq_preset,"
                                sql &= "ie.is_compilation,"
                                sql &= "ie.season_number,"
                                sql &= "ie.episode_id,"
                                sql &= "ie.network_name,"
                                sql &= "ie.bit_rate,"
                                sql &= "ie.comment, "
                                sql &= "ie.grouping, "
                                sql &= "ie.description_long, "
                                sql &= "ie.network_name, "
                                sql &= "ia.item_artist,"
                                sql &= "ia.series_name,"
                                sql &= "s.has_been_played,"
                                sql &= "s.date_played,"
                                sql &= "s.play_count_user,"
                                sql &= "s.play_count_recent,"
                                sql &= "s.bookmark_time_ms,"
                                sql &= "s.user_rating,"
                                sql &= "a.album,"
                                sql &= "cm.composer,"
                                sql &= "g.genre,"
                                sql &= "bl.path, "
                                sql &= "lk.kind, "
                                sql &= "i.base_location_id "
                                sql &= "FROM item i "
                                sql &= "INNER JOIN item_extra ie ON ie.item_pid = i.item_pid "
                                sql &= "LEFT OUTER JOIN item_artist ia ON ia.item_artist_pid = i.item_artist_pid "
                                sql &= "LEFT OUTER JOIN item_stats s ON s.item_pid = i.item_pid "
                                sql &= "LEFT OUTER JOIN composer cm ON cm.composer_pid = i.composer_pid "
                                sql &= "LEFT OUTER JOIN album a ON a.album_pid = i.album_pid "
                                sql &= "LEFT OUTER JOIN genre g ON g.genre_id = i.genre_id "
                                sql &= "LEFT OUTER JOIN base_location bl ON bl.base_location_id = i.base_location_id "
                                sql &= "LEFT OUTER JOIN location_kind lk ON lk.location_kind_id = i.location_kind_id "

                            End If

                            ' Both query forms return the same column names, so the row-mapping
                            ' loop below serves either layout.
                            Dim cmd As New SQLite.SQLiteCommand(sql, cn)
                            hasMediaLibraryDB = True
                            ' nextSongIndex is incremented before its first use, so the first
                            ' media-library song gets highSongIndex + 2. Example: if the highest
                            ' mhit index was 500, the first song here is 502.
                            Dim nextSongIndex As Integer = highSongIndex + 1

                            ' The playlist number is reserved now, but the row is only added after
                            ' every song has been read.
                            playlistRow = ds.Tables("playlist").NewRow()
                            playlistIndex += 1
                            Dim rdr As SQLite.SQLiteDataReader = cmd.ExecuteReader()

                            While rdr.Read()
                                ' Items with base_location_id 0 are skipped and appear in neither
                                ' the song table nor the playlist count.
                                If rdr("base_location_id") <> 0 Then
                                    playlistDatasetSongCount += 1
                                    nextSongIndex += 1
                                    highSongIndex = nextSongIndex
                                    Dim rating As Integer = 0
                                    If Not IsDBNull(rdr("user_rating")) Then
                                        rating = rdr("user_rating")
                                    End If
                                    ' Builds a colon-separated device path with a leading colon by
                                    ' turning both slash kinds into colons. Example: path a/b and
                                    ' location c.mp3 give :a:b:c.mp3.
                                    Dim path As String = ":" & System.IO.Path.Combine(rdr("path"), rdr("location")).Replace("\", ":").Replace("/", ":")
                                    songRow = ds.Tables("song").NewRow()
                                    songRow("title") = rdr("title")
                                    songRow("path") = path
                                    songRow("album") = rdr("album")
                                    songRow("artist") = rdr("item_artist")
                                    songRow("genre") = rdr("genre")
                                    songRow("filetype") = rdr("kind")
                                    songRow("eqsetting") = rdr("eq_preset")
                                    songRow("comment") = rdr("comment")
                                    songRow("category") = rdr("kind")
                                    songRow("composer") = rdr("composer")
                                    songRow("grouping") = rdr("grouping")
                                    songRow("descriptiontext") = rdr("description_long")
                                    songRow("subtitle") = ""
                                    songRow("show") = rdr("series_name")
                                    songRow("episodenumberstring") = rdr("episode_id")
                                    songRow("tvnetwork") = rdr("network_name")
                                    songRow("track") = rdr("track_number")
                                    songRow("year") = rdr("year")
                                    songRow("bitrate") = rdr("bit_rate")
                                    songRow("size") = rdr("file_size")
                                    ' The same number goes into playlistsong below, which links
                                    ' the song to the extra playlist.
                                    songRow("index") = nextSongIndex
                                    songRow("rating") = rating
                                    songRow("totaltracks") = rdr("track_count")
                                    songRow("volumeadjustment") = rdr("relative_volume")
                                    songRow("playcount") = rdr("play_count_user")
                                    songRow("cd") = rdr("disc_number")
                                    songRow("totalcds") = rdr("disc_count")
                                    songRow("priorrating") = rating
                                    If Not IsDBNull(rdr("date_played")) Then
                                        songRow("lastplayed") = ConvertiMediaLibraryTime(rdr("date_played"))
                                    End If
                                    ' A positive date_modified is used; otherwise the creation
                                    ' date stands in for lastmodified.
                                    If rdr("date_modified") > 0 Then
                                        songRow("lastmodified") = ConvertiMediaLibraryTime(rdr("date_modified"))
                                    Else
                                        songRow("lastmodified") = ConvertiMediaLibraryTime(rdr("date_created"))
                                    End If
                                    songRow("starttime") = rdr("start_time_ms")
                                    songRow("endtime") = rdr("stop_time_ms")
                                    songRow("excludefromshuffle") = 0
                                    songRow("rememberbookmark") = rdr("remember_bookmark")
                                    ' Stores whether media_kind equals 2; the raw kind is kept in
                                    ' mediatype.
                                    songRow("ismovie") = (rdr("media_kind") = 2)
                                    songRow("mediatype") = rdr("media_kind")
                                    songRow("seasonnumber") = rdr("season_number")
                                    songRow("iscompilation") = rdr("is_compilation")
                                    songRow("dbsource") = 1
                                    ' Stars come from rating divided by 20, rounded by
                                    ' Convert.ToInt32, which rounds halves to even. Example: 60
                                    ' gives "* * * ", 50 gives two stars, 70 gives four, and a
                                    ' null rating gives an empty string.
                                    val2 = Convert.ToInt32(rating / 20.0)
                                    Dim stars As String = ""
                                    For val3 = 0 To val2 - 1
                                        stars &= "* "
                                    Next
                                    songRow("ratingstars") = stars
                                    ds.Tables("song").Rows.Add(songRow)
                                    playlistSongRow = ds.Tables("playlistsong").NewRow()
                                    playlistSongRow("playlistindex") = playlistIndex
                                    playlistSongRow("songindex") = nextSongIndex
                                    ds.Tables("playlistsong").Rows.Add(playlistSongRow)

                                End If
                            End While

                            rdr.Close()

                            ' If the loop throws, the songs already read stay in the table but
                            ' this playlist row is never added.
                            playlistRow("index") = playlistIndex
                            playlistRow("type") = -1
                            playlistRow("songcount") = playlistDatasetSongCount
                            ' Type -1 and the zero ids distinguish this playlist from the ones
                            ' read from mhyp chunks.
                            playlistRow("name") = "Super Rescue Playlist (All)"
                            playlistRow("isfolder") = False
                            playlistRow("parentplaylistid") = 0
                            playlistRow("playlistid") = 0
                            ds.Tables("playlist").Rows.Add(playlistRow)


                        Catch ex As Exception
                            LogFile.WriteDebugLog("ProcessMediaLibrary 2 exception: " & ex.Message)
                            MessageBox.Show(ex.Message, "ProcessMediaLibrary 2")
                        Finally
                            cn.Close()
                        End Try
                    End Using
                End If
                s.Close()
            End If

        Catch ex As Exception
            LogFile.WriteDebugLog("ProcessMediaLibrary exception: " & ex.Message)
            MessageBox.Show(ex.Message, "ProcessMediaLibrary")
        End Try


    End Sub

    'parse the iPod Database file and load our dataset
    Private Sub ProcessiTunesDB(ByVal br As System.IO.BinaryReader)

        ' Walks the body one chunk at a time: each 4-byte ASCII tag chooses a Read method, and
        ' that method consumes the rest of the chunk. The loop ends when ReadBytes returns no
        ' bytes at end of stream. The br parameter and the br field must be the same reader,
        ' because the Read methods use the field.
        LogFile.WriteDebugLog("start of processitunesdb")
        'declare local variables
        Dim b As Integer
        Dim ch As String

        ch = System.Text.Encoding.ASCII.GetString(br.ReadBytes(4))
        Do
            Select Case ch
                Case "mhbd"
                    ReadMhbd()
                    Exit Select
                Case "mhsd"
                    ReadMhsd()
                    Exit Select
                Case "mhla"
                    ReadMhla()
                    Exit Select
                Case "mhia"
                    ReadMhia()
                    Exit Select
                Case "mhlt"
                    ReadMhlt()
                    Exit Select
                Case "mhit"
                    'if processing mhit records then process the song
                    'when get to this point. previous record complete.
                    If startedSong Then
                        ' A new mhit means the previous song's mhod strings are complete, so its
                        ' row is added before ReadMhit replaces songRow. An mhit followed by
                        ' another mhit, with no mhod between, never set startedSong, so that row
                        ' is not added.
                        ds.Tables("song").Rows.Add(songRow)
                        startedSong = False
                    End If
                    ReadMhit()
                    Exit Select
                Case "mhod"
                    ReadMhod()
                    Exit Select
                Case "mhlp"
                    ' The first mhlp closing a started playlist sets finishedPlaylist. The flag is
                    ' never cleared, so playlists of any later list section are not added by the
                    ' mhyp case or the final flush.
                    If startedPlaylist AndAlso Not finishedPlaylist Then
                        finishedPlaylist = True
                        ds.Tables("playlist").Rows.Add(playlistRow)
                    End If
                    startedPlaylist = False
                    ReadMhlp()
                    Exit Select
                Case "mhyp"
                    ' The previous playlist is added before ReadMhyp makes a new row. Clearing
                    ' startedPlaylist is what lets ReadMhyp create that new row instead of reusing
                    ' the old one.
                    If startedPlaylist AndAlso Not finishedPlaylist Then
                        ds.Tables("playlist").Rows.Add(playlistRow)
                        startedPlaylist = False
                    End If
                    ReadMhyp()
                    Exit Select
                Case "mhip"
                    ReadMhip()
                    Exit Select
                Case Else
                    ' Unknown chunks are skipped by their length field, which counts the tag and
                    ' the length itself. Example: a length of 20 skips 12 more bytes. A negative
                    ' or out-of-range length moves the stream to its end, which ends the loop.
                    b = br.ReadInt32()
                    ' A tail shorter than 4 bytes also lands here, and ReadInt32 then throws. That
                    ' exception is not caught in this method, so it reaches the constructor's
                    ' handler.
                    If b - 8 > -1 AndAlso ((br.BaseStream.Position + b - 8) < br.BaseStream.Length) Then
                        junkBytes = br.ReadBytes(b - 8)
                    Else
                        br.BaseStream.Position = br.BaseStream.Length
                    End If
                    Exit Select
            End Select

            ' At end of stream this yields an empty string; a partial tag yields a shorter string.
            ch = System.Text.Encoding.ASCII.GetString(br.ReadBytes(4))

        Loop While ch.Length > 0

        'if get to this point can need to check and see if song needs to be inserted
        If (startedSong) Then
            ' The last song and the last playlist have no following chunk to trigger their
            ' insertion, so they are flushed here.
            ds.Tables("song").Rows.Add(songRow)
            startedSong = False
        End If
        If startedPlaylist AndAlso Not finishedPlaylist Then
            ds.Tables("playlist").Rows.Add(playlistRow)
            startedPlaylist = False
        End If

    End Sub

    ''' <summary>
    ''' Read this before trusting the tables: it is False when the constructor failed.
    ''' </summary>
    Public ReadOnly Property ValidiTunesDB() As Boolean
        Get
            ValidiTunesDB = _ValidiTunesDB
        End Get
    End Property

    ''' <summary>
    ''' Consumes an mhbd chunk whose tag the walker already read. The tag plus five fields make 24
    ''' bytes, so len - 24 skips the rest of the header.
    ''' </summary>
    Private Sub ReadMhbd()

        Try

            Dim len As Integer
            Dim ver As Integer

            len = br.ReadInt32()
            ver = br.ReadInt32()
            junkBytes = br.ReadBytes(4)
            junkBytes = br.ReadBytes(4)
            Dim cSongs As Integer = br.ReadInt32()

            junkBytes = br.ReadBytes(len - 24)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "ReadMhbd")
        End Try

    End Sub

    ''' <summary>
    ''' Reads the mhbd header starting from its tag and returns the header's third field minus its
    ''' header length. The constructor takes that difference as the count of body bytes that follow.
    ''' Example: a third field of 100000 and a header of 244 give 99756. If a read throws, the
    ''' message is shown and the difference of whatever was read is returned.
    ''' </summary>
    Private Function ReadMhbdX() As Integer

        Dim returnVal As Integer = 0
        Dim len As Integer
        Dim ch As String

        Try

            ch = System.Text.Encoding.ASCII.GetString(br.ReadBytes(4))
            len = br.ReadInt32()
            returnVal = br.ReadInt32()
            junkBytes = br.ReadBytes(4)
            junkBytes = br.ReadBytes(4)
            Dim cSongs As Integer = br.ReadInt32()
            ' The tag, length, third field and three more 4-byte values make 24 bytes, so this
            ' skips the rest of the header.
            junkBytes = br.ReadBytes(len - 24)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "ReadMhbd")
        End Try

        Return returnVal - len

    End Function

    ''' <summary>
    ''' Consumes an mhsd header: 4 tag bytes plus three 4-byte fields make 16, and entrylength - 16
    ''' skips the rest. The child chunks that follow are left for the walker.
    ''' </summary>
    Private Sub ReadMhsd()

        Try

            Dim entrylength As Integer = br.ReadInt32()
            Dim ver As Integer = br.ReadInt32()
            Dim datatype As Integer = br.ReadInt32()
            junkBytes = br.ReadBytes(entrylength - 16)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "ReadMhsd")
        End Try

    End Sub

    ''' <summary>
    ''' Consumes an mhla header: the tag and two fields make 12 bytes, and entrylength - 12 skips
    ''' the rest.
    ''' </summary>
    Private Sub ReadMhla()

        Try

            Dim entrylength As Integer = br.ReadInt32()
            Dim cSongs As Integer = br.ReadInt32()
            junkBytes = br.ReadBytes(entrylength - 12)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "ReadMhla")
        End Try

    End Sub

    ''' <summary>
    ''' Consumes an mhia chunk. After 16 bytes, the skip count is taken from the second field,
    ''' cFiles, minus 16.
    ''' </summary>
    Private Sub ReadMhia()

        Try

            Dim entrylength As Integer = br.ReadInt32()
            Dim cFiles As Integer = br.ReadInt32()
            Dim [cInt] As Integer = br.ReadInt32()
            junkBytes = br.ReadBytes(cFiles - 16)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "ReadMhia")
        End Try

    End Sub

    ''' <summary>
    ''' Consumes an mhlt header and turns on song mode, so the following mhit and mhod chunks fill
    ''' song rows.
    ''' </summary>
    Private Sub ReadMhlt()

        Try

            Dim entrylength As Integer = br.ReadInt32()
            Dim cFiles As Integer = br.ReadInt32()
            junkBytes = br.ReadBytes((entrylength - 12))
            readingSongs = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, "ReadMhlt")
        End Try

    End Sub

    ''' <summary>
    ''' Reads an mhit header field by field at fixed offsets and copies the values into songRow,
    ''' starting a new row unless one is still pending. The string fields come later from the mhod
    ''' chunks that follow. Fields are only stored in song mode; in playlist mode the bytes are
    ''' still consumed so the stream stays aligned.
    ''' </summary>
    Private Sub ReadMhit()

        Try

            'declare local variables

            Dim headerLength As Integer
            Dim entryLength As Integer
            Dim stringCount As Integer
            Dim songIndex As Integer
            Dim iTunesNumericCategory As Integer
            Dim userRating As Integer
            Dim cChecked As Integer
            Dim songSize As Integer
            Dim songLength As Integer
            Dim trackNumber As Integer
            Dim trackCount As Integer
            Dim yearCreated As Integer
            Dim bitrate As Integer
            Dim sampleRate As Integer
            Dim volumeAdjust As Integer
            Dim startTime As Integer
            Dim endTime As Integer
            Dim soundCheck As Integer
            Dim playCount As Integer
            Dim lastPlay As UInt32
            Dim diskNumber As Integer
            Dim diskCount As Integer
            Dim dateTimeUpdated As UInt32
            Dim smallInt2 As Integer
            Dim bpm As Integer
            Dim artworkCount As Integer
            Dim artworkSize As Integer
            Dim skipCount As Integer
            Dim excludeFromShuffle As Integer
            Dim rememberBookmark As Integer
            Dim movieFlag As Integer
            Dim bNumber As Integer
            Dim mediaType As Integer
            Dim seasonNumber As Integer
            Dim episodeNumber As Integer
            Dim songID As Integer

            ' headerLength decides how much of the optional tail below is read.
            headerLength = br.ReadInt32()
            entryLength = br.ReadInt32()
            stringCount = br.ReadInt32()
            songIndex = br.ReadInt32()
            junkBytes = br.ReadBytes(4)
            junkBytes = br.ReadBytes(4)
            junkBytes = br.ReadBytes(2)
            ' The byte stored as iscompilation below.
            iTunesNumericCategory = Convert.ToInt32(br.ReadBytes(1)(0))

            junkBytes = br.ReadBytes(1)
            ' The one-byte rating just read into junkBytes, taken from the buffer.
            userRating = Convert.ToInt32(junkBytes(0))
            cChecked = br.ReadInt32()
            songSize = br.ReadInt32()
            songLength = br.ReadInt32()
            trackNumber = br.ReadInt32()
            trackCount = br.ReadInt32()
            yearCreated = br.ReadInt32()
            bitrate = br.ReadInt32()
            junkBytes = br.ReadBytes(2)
            sampleRate = Convert.ToInt32(br.ReadInt16())
            volumeAdjust = br.ReadInt32()
            startTime = br.ReadInt32()
            endTime = br.ReadInt32()
            soundCheck = br.ReadInt32()
            playCount = br.ReadInt32()
            junkBytes = br.ReadBytes(4)
            lastPlay = br.ReadUInt32()
            diskNumber = br.ReadInt32()
            diskCount = br.ReadInt32()
            junkBytes = br.ReadBytes(4)
            dateTimeUpdated = br.ReadUInt32()
            junkBytes = br.ReadBytes(4)
            junkBytes = br.ReadBytes(8)
            junkBytes = br.ReadBytes(1)
            junkBytes = br.ReadBytes(1)
            smallInt2 = Convert.ToInt32(junkBytes(0))
            bpm = br.ReadInt16()
            artworkCount = br.ReadInt16()
            junkBytes = br.ReadBytes(2)
            artworkSize = br.ReadInt32()
            junkBytes = br.ReadBytes(4)
            junkBytes = br.ReadBytes(4)
            junkBytes = br.ReadBytes(4)
            junkBytes = br.ReadBytes(2)
            junkBytes = br.ReadBytes(2)
            junkBytes = br.ReadBytes(4)
            junkBytes = br.ReadBytes(4)

            skipCount = 0
            excludeFromShuffle = 0
            rememberBookmark = 0
            movieFlag = 0
            bNumber = 0
            mediaType = 0
            seasonNumber = 0
            episodeNumber = 0

            ' The fixed reads above end at byte 156 of the header, counting the tag. Headers
            ' longer than that carry the extra block below, which ends at byte 244.
            If headerLength > 156 Then
                Dim f1 As Integer
                f1 = br.ReadInt32()
                junkBytes = br.ReadBytes(4)
                skipCount = Convert.ToInt32(br.ReadBytes(1)(0))
                excludeFromShuffle = Convert.ToInt32(br.ReadBytes(1)(0))
                rememberBookmark = Convert.ToInt32(br.ReadBytes(1)(0))
                junkBytes = br.ReadBytes(1)
                junkBytes = br.ReadBytes(8)
                junkBytes = br.ReadBytes(1)
                movieFlag = Convert.ToInt32(br.ReadBytes(1)(0))
                bNumber = Convert.ToInt32(br.ReadBytes(1)(0))
                junkBytes = br.ReadBytes(1)
                junkBytes = br.ReadBytes(4)
                junkBytes = br.ReadBytes(4)
                junkBytes = br.ReadBytes(8)
                junkBytes = br.ReadBytes(4)
                junkBytes = br.ReadBytes(4)
                junkBytes = br.ReadBytes(4)
                mediaType = br.ReadInt32()
                seasonNumber = br.ReadInt32()
                episodeNumber = br.ReadInt32()
                junkBytes = br.ReadBytes(4)
                junkBytes = br.ReadBytes(4)
                junkBytes = br.ReadBytes(4)
                junkBytes = br.ReadBytes(4)
                junkBytes = br.ReadBytes(4)
                junkBytes = br.ReadBytes(4)
                ' Longer headers carry 16 more known bytes, reaching byte 260, and headerLength -
                ' 260 skips the rest. Example: a header of 300 skips 40 bytes. A header between
                ' 157 and 244 is read only through byte 244.
                If headerLength > 244 Then
                    junkBytes = br.ReadBytes(4)
                    junkBytes = br.ReadBytes(4)
                    junkBytes = br.ReadBytes(4)
                    junkBytes = br.ReadBytes(2)
                    junkBytes = br.ReadBytes(2)
                    'extra bytes in some old versions at end of header. we grab them all based on length in header
                    junkBytes = br.ReadBytes(headerLength - 260)
                End If
            End If

            ' Outside song mode the parsed values are dropped.
            If readingSongs = True Then
                If playCountsFileExists Then
                    playCount += brPlayCounts.ReadInt32()
                    lastPlay = brPlayCounts.ReadUInt32()
                    songID = brPlayCounts.ReadInt32()
                    userRating = brPlayCounts.ReadInt32()
                    junkBytes = brPlayCounts.ReadBytes(playCountsEntryLength - 16)
                End If
                ' The walker adds and clears any pending row before calling here, so a new row is
                ' normally made.
                If Not startedSong Then
                    songRow = ds.Tables("song").NewRow()
                End If
                ' Keeps highSongIndex at the largest mhit index, for numbering the media-library
                ' songs later.
                If songIndex > highSongIndex Then
                    highSongIndex = songIndex
                End If
                songRow("track") = trackNumber
                songRow("year") = yearCreated
                songRow("bitrate") = bitrate
                songRow("size") = songSize
                songRow("index") = songIndex
                songRow("rating") = userRating
                songRow("totaltracks") = trackCount
                songRow("volumeadjustment") = volumeAdjust
                songRow("playcount") = playCount
                songRow("cd") = diskNumber
                songRow("totalcds") = diskCount
                songRow("priorrating") = smallInt2
                songRow("lastplayed") = ConvertiPodTime(lastPlay)
                songRow("lastmodified") = ConvertiPodTime(dateTimeUpdated)
                songRow("starttime") = startTime
                songRow("endtime") = endTime
                songRow("excludefromshuffle") = excludeFromShuffle
                songRow("rememberbookmark") = rememberBookmark
                songRow("ismovie") = movieFlag
                songRow("mediatype") = mediaType
                songRow("seasonnumber") = seasonNumber
                songRow("episodenumber") = episodeNumber
                songRow("iscompilation") = iTunesNumericCategory
                songRow("dbsource") = 0
                'the filetype column is filled later from its mhod
                Dim val2 As Integer = Convert.ToInt32(userRating / 20)
                ' Same star rule as the media library: rating / 20 rounded half to even. Example:
                ' a rating of 100 gives five stars.
                Dim stars As String = ""
                Dim val3 As Integer
                For val3 = 0 To val2 - 1
                    stars &= "* "
                Next
                songRow("ratingstars") = stars
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "ReadMhit")
        End Try

    End Sub

    ''' <summary>
    ''' Reads one mhod data chunk. A string is decoded for most types, while sort and other types
    ''' are skipped by length. In song mode the string goes to the songRow column for its type. In
    ''' playlist mode the first title names the current playlist.
    ''' </summary>
    Private Sub ReadMhod()

        Try
            Dim entrylength As Integer = br.ReadInt32()
            Dim datalength As Integer = br.ReadInt32()
            Dim datatype As Integer = br.ReadInt32()
            Dim nchar As Integer = 0
            Dim fString As String = ""
            ' These types are read as a string with a 40-byte header: tag plus three fields make
            ' 16 bytes, and three skipped fields, the length and two more fields make 24.
            If datatype < 15 OrElse datatype = 18 OrElse datatype = 19 OrElse datatype = 20 OrElse datatype = 21 OrElse datatype = 23 OrElse datatype = 24 OrElse datatype = 30 OrElse datatype = 28 OrElse datatype = 22 OrElse datatype = 27 OrElse datatype = 29 Then

                junkBytes = br.ReadBytes(4)
                junkBytes = br.ReadBytes(4)
                junkBytes = br.ReadBytes(4)
                ' nchar is a byte count, not a character count: the bytes are decoded as UTF-16
                ' little-endian, so 20 bytes give 10 characters.
                nchar = br.ReadInt32()
                junkBytes = br.ReadBytes(4)
                junkBytes = br.ReadBytes(4)
                fString = Encoding.Unicode.GetString(br.ReadBytes(nchar))

            ElseIf datatype = 15 OrElse datatype = 16 Then

                junkBytes = br.ReadBytes(4)
                junkBytes = br.ReadBytes(4)
                ' For types 15 and 16 the string runs from the end of the header to the end of the
                ' chunk. Example: entrylength 24 and datalength 100 give 76 bytes, or 38
                ' characters.
                nchar = datalength - entrylength
                fString = Encoding.Unicode.GetString(br.ReadBytes(nchar))

                'skip over the sort type reocrds
            ElseIf datatype = 17 Then

                junkBytes = br.ReadBytes(4)
                junkBytes = br.ReadBytes(4)
                nchar = datalength - entrylength
                junkBytes = br.ReadBytes(nchar)

            ElseIf datatype = 100 Then

                ' After the 16 bytes already read, datalength - 16 skips the rest of the chunk
                ' unparsed.
                junkBytes = br.ReadBytes(datalength - 16)

            Else

                'probably a playlist sort type
                junkBytes = br.ReadBytes(datalength - 16)

            End If

            ' Any mhod in song mode sets startedSong, which tells the walker to add songRow when
            ' the next mhit or the end arrives. Types with no column case are still consumed but
            ' stored nowhere.
            If readingSongs Then
                If Not startedSong Then
                    startedSong = True
                End If
                Select Case datatype
                    Case 1
                        songRow("title") = fString
                    Case 2
                        songRow("path") = fString
                    Case 3
                        songRow("album") = fString
                    Case 4
                        songRow("artist") = fString
                    Case 5
                        songRow("genre") = fString
                    Case 6
                        songRow("filetype") = fString
                    Case 7
                        songRow("eqsetting") = fString
                    Case 8
                        songRow("comment") = fString
                    Case 9
                        songRow("category") = fString
                    Case 12
                        songRow("composer") = fString
                    Case 13
                        songRow("grouping") = fString
                    Case 14
                        songRow("descriptiontext") = fString
                    Case 18
                        songRow("subtitle") = fString
                    Case 19
                        songRow("show") = fString
                    Case 20
                        songRow("episodenumberstring") = fString
                    Case 21
                        songRow("tvnetwork") = fString
                End Select
            Else
                ' Only the first type-1 mhod after an mhyp names the playlist; later titles are
                ' ignored until the next mhyp clears startedPlaylist. playlistRow must already
                ' exist, which ReadMhyp ensures.
                If datatype = 1 AndAlso Not startedPlaylist Then
                    startedPlaylist = True
                    playlistRow("name") = fString
                    If playlistRow("type") = 1 Then
                        iPodName = fString
                    End If
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "ReadMhod")
        End Try

    End Sub

    ''' <summary>
    ''' Consumes an mhlp header and turns off song mode, so later mhod titles name playlists.
    ''' </summary>
    Private Sub ReadMhlp()

        Try

            Dim entrylength As Integer = br.ReadInt32()
            Dim cPlaylists As Integer = br.ReadInt32()
            junkBytes = br.ReadBytes(entrylength - 12)
            ' Songs end here; mhit chunks seen after this only consume bytes until another mhlt
            ' appears.
            readingSongs = False
        Catch ex As Exception
            MessageBox.Show(ex.Message, "ReadMhlp")
        End Try

    End Sub

    ''' <summary>
    ''' Reads an mhyp playlist header and, outside song mode, fills playlistRow with its number,
    ''' type, song count, folder flag and ids. Its title arrives in a later mhod, and the row is
    ''' added when the next mhyp or mhlp arrives, or at the end.
    ''' </summary>
    Private Sub ReadMhyp()

        Try

            Dim entrylength As Integer = br.ReadInt32()
            Dim cChunks As Integer = br.ReadInt32()
            Dim cPlaylist As Integer = br.ReadInt32()
            Dim cSongs As Integer = br.ReadInt32()
            Dim smallint As Integer = Convert.ToInt32(br.ReadBytes(1)(0))
            junkBytes = br.ReadBytes(3)
            Dim timestamp As Integer = br.ReadInt32()
            junkBytes = br.ReadBytes(8)
            junkBytes = br.ReadBytes(4)
            junkBytes = br.ReadBytes(2)
            Dim hasFolder As Integer = br.ReadInt16()
            junkBytes = br.ReadBytes(4)
            Dim parentplaylistid As Int64 = br.ReadInt64()
            junkBytes = br.ReadBytes(12)
            Dim playlistid As Int64 = br.ReadInt64()
            ' The fixed reads end at byte 76 counting the tag, so entrylength - 76 skips the rest
            ' of the header.
            junkBytes = br.ReadBytes(entrylength - 76)
            ' A row still waiting for its title is reused rather than replaced.
            If readingSongs = False Then
                If Not startedPlaylist Then
                    playlistRow = ds.Tables("playlist").NewRow()
                End If
                playlistIndex += 1
                playlistRow("index") = playlistIndex
                playlistRow("type") = smallint
                playlistRow("songcount") = cSongs
                ' The first = assigns and the second compares, so isfolder is True only when the
                ' 16-bit field equals 256.
                playlistRow("isfolder") = hasFolder = 256
                playlistRow("parentplaylistid") = parentplaylistid
                playlistRow("playlistid") = playlistid
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "ReadMhyp")
        End Try
    End Sub

    ''' <summary>
    ''' Reads an mhip chunk and links the current playlist to a song by adding a playlistsong row.
    ''' The chunk's sixth field is used as the song index that matches song.index. Rows are added
    ''' even in song mode and even after finishedPlaylist is set, always under whatever playlistRow
    ''' is current.
    ''' </summary>
    Private Sub ReadMhip()

        Try

            Dim entrylength As Integer = br.ReadInt32()
            Dim playlistdatalength As Integer = br.ReadInt32()
            junkBytes = br.ReadBytes(4)
            junkBytes = br.ReadBytes(4)
            Dim songid As Integer = br.ReadInt32()
            Dim playlistsongindex As Integer = br.ReadInt32()
            Dim trackNumber As Integer = br.ReadInt32()
            junkBytes = br.ReadBytes(4)
            ' The fixed reads end at byte 36 counting the tag, so entrylength - 36 skips the rest.
            junkBytes = br.ReadBytes(entrylength - 36)
            playlistSongRow = ds.Tables("playlistsong").NewRow()
            playlistSongRow("playlistindex") = playlistRow("index")
            playlistSongRow("songindex") = playlistsongindex
            ds.Tables("playlistsong").Rows.Add(playlistSongRow)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "ReadMhip")
        End Try
    End Sub

    ''' <summary>
    ''' Converts an iPod timestamp by subtracting 2082844800 seconds and adding the result to
    ''' 1970-01-01. A raw 0 therefore lands exactly on 1904-01-01, which is treated as "no date".
    ''' Both that case and any conversion error return DateTime.MinValue. The result is not
    ''' converted to local time.
    ''' </summary>
    Private Function ConvertiPodTime(ByVal iPodTime As UInt32) As DateTime

        Dim retVal As DateTime = DateTime.MinValue

        Try

            retVal = DateTime.Parse("1970-01-01").AddSeconds(Convert.ToInt64(iPodTime) - 2082844800L) 'iPod time is secords.  net uses tick time which is different
            ' Assigning Nothing to a DateTime gives its default value, DateTime.MinValue, as in
            ' the failure path.
            If DateTime.Compare(retVal, DateTime.Parse("1904-01-01")) = 0 Then retVal = Nothing

        Catch ex As Exception

        End Try

        Return retVal

    End Function

    ''' <summary>
    ''' Converts a media-library timestamp, counted in seconds from 2001-01-01, to local time. A
    ''' value of 0 means "no date" and returns DateTime.MinValue, as does any conversion error.
    ''' Example: 86400 becomes 2001-01-02 00:00, then is shifted to local time.
    ''' </summary>
    Private Function ConvertiMediaLibraryTime(ByVal MediaLibraryTime As Int64) As DateTime

        Dim retVal As DateTime = DateTime.MinValue

        Try
            retVal = DateTime.Parse("2001-01-01").AddSeconds(Convert.ToInt64(MediaLibraryTime)) 'iPod time is secords.  net uses tick time which is different
            If DateTime.Compare(retVal, DateTime.Parse("2001-01-01")) = 0 Then
                retVal = Nothing
            Else
                ' The parsed base date has an unspecified kind, so ToLocalTime treats the value as
                ' UTC.
                retVal = retVal.ToLocalTime
            End If

        Catch ex As Exception

        End Try

        Return retVal

    End Function

    ''' <summary>
    ''' The getters below return the live tables, not copies. ds is Nothing if the constructor
    ''' failed before CreateDataset ran, and then the table getters throw.
    ''' </summary>
    Public Function GetSongDataTable() As DataTable

        Return ds.Tables("song")

    End Function

    Public Function GetPlaylistTable() As DataTable

        Return ds.Tables("playlist")

    End Function

    Public Function GetPlaylistSongTable() As DataTable

        Return ds.Tables("playlistsong")

    End Function

    Public Function GetiTunesDBDataSet() As DataSet
        Return ds
    End Function

    ''' <summary>
    ''' Empty unless a playlist of type 1 with a title was read.
    ''' </summary>
    Public Function GetiPodName() As String

        Return iPodName

    End Function

    ''' <summary>
    ''' True once the media-library query was prepared, even when it found no songs.
    ''' </summary>
    Public Function GetHasMediaLibraryDB() As Boolean

        Return hasMediaLibraryDB

    End Function

End Class
