Imports System
Imports System.Resources
Imports System.Windows.Forms
Imports Galsato.Mark.Springfield.Libraries.PluginLibrary

Partial Public Class iTunesInfoUpdate

    'Resource Manager
    Private textRes As New ResourceManager("Galsato.Mark.Springfield.Plugins.iTunesInfoUpdatePlugin.AppText", System.Reflection.Assembly.GetExecutingAssembly)

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        AfterInitialize()
    End Sub

    Private Sub AfterInitialize()
        'Used to raise events from the control

        AddHandler sbcBrowser.MessageStart, AddressOf Control_MessageStart
        AddHandler sbcBrowser.MessageUpdate, AddressOf Control_MessageUpdate
        AddHandler sbcBrowser.MessageStop, AddressOf Control_MessageStop
    End Sub

    'Start up the form
    Private Sub iTunesInfoUpdate_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Pass the info we already have along to the control
        sbcBrowser.iPodDrive = Me.iPodDrive
        sbcBrowser.iPodMounted = Me.iPodMounted
        sbcBrowser.isTouch = Me.isTouch
        sbcBrowser.iPod = Me.iPod

        'Now fire the control's iPodChanged Method
        sbcBrowser.iPodChanged()
    End Sub

    'Called if our iPod Object changes
    Public Overrides Sub iPodChanged()
        ' Until the plugin is on a form, Load passes these values instead.
        If Me.FindForm IsNot Nothing Then
            'Pass the new info along to the control
            sbcBrowser.iPodDrive = Me.iPodDrive
            sbcBrowser.iPodMounted = Me.iPodMounted
            sbcBrowser.isTouch = Me.isTouch
            sbcBrowser.iPod = Me.iPod

            'Now fire the control's iPodChanged Method
            sbcBrowser.iPodChanged()
        End If

        'Call our base method (done last for progress to still show)
        MyBase.iPodChanged()
    End Sub

    'Raise the MessageStart Event
    Private Sub Control_MessageStart(ByVal Title As String, ByVal Message As String, ByVal DisplayCancelButton As Boolean)
        MyBase.OnMessageStart(Title, Message, DisplayCancelButton)
    End Sub

    'Raise the MessageUpdate Event
    Private Sub Control_MessageUpdate(ByVal Message As String)
        MyBase.OnMessageUpdate(Message)
    End Sub

    'Raise the MessageStop Event
    Private Sub Control_MessageStop()
        MyBase.OnMessageStop()
    End Sub

    Public Overrides Sub CustomButton1Clicked()
        'Make sure songs have actually been selected
        If sbcBrowser.SelectedSongs.Rows.Count > 0 Then
            'Show them our options
            Dim paramDialog As New Parameters
            Dim DialogResult As DialogResult = paramDialog.ShowDialog

            If DialogResult = Windows.Forms.DialogResult.OK Then
                'Update the iTunes Library
                With paramDialog
                    ' UpdatePlaylist is the playlist name that is matched against the iTunes
                    ' library playlists.
                    UpdateiTunes(.UpdatePlaylist, .UpdateRating, .UpdatePlaycount, .UpdateLastPlayed)
                End With
            End If

            'Dispose the Dialog and exit
            paramDialog.Dispose()
            ' Without this, the no-songs message would also show after the dialog closes.
            Exit Sub
        End If

        'If we got here then no songs were selected
        MessageBox.Show(textRes.GetString("MSG_NO_SONGS_SELECTED"), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
    End Sub

    'Updates information in iTunes playlist
    Private Sub UpdateiTunes(ByVal PlaylistToUpdate As String, ByVal UpdateRating As Boolean, ByVal UpdatePlaycount As Boolean, ByVal UpdateLastPlayed As Boolean)
        'Make sure that we need to update something
        If UpdateRating = False AndAlso UpdatePlaycount = False AndAlso UpdateLastPlayed = False Then
            ' This returns before iTunes is contacted, so choosing nothing never starts it.
            Exit Sub
        End If

        ' The Finally block closes the progress box on every path, including the Exit Sub and a
        ' missing playlist.
        Try
            'Get a list of all of the Selected Songs
            Dim dtSongs As DataTable = sbcBrowser.SelectedSongs

            Dim currProgress As Integer = 0

            'Connect to iTunes
            Dim iTunes As New iTunesLib.iTunesAppClass
            Dim playlistToWriteTo As iTunesLib.IITPlaylist = Nothing

            'Go through the playlists that iTunes has and try to find the one to update
            For Each playlist As iTunesLib.IITPlaylist In iTunes.LibrarySource.Playlists
                ' The first playlist with this exact name wins. Later playlists with the same name
                ' are ignored.
                If playlist.Name = PlaylistToUpdate Then
                    playlistToWriteTo = playlist
                    Exit For
                End If
            Next

            'Make sure that we found a playlist to write to
            If playlistToWriteTo Is Nothing = False Then
                'Start the Progress indicator
                MyBase.OnProgressStart(textRes.GetString("MSG_UPDATING_ITUNES"), textRes.GetString("MSG_PLEASE_WAIT"), 0, dtSongs.Rows.Count, currProgress, True)

                'Loop through the selected songs
                For Each row As DataRow In dtSongs.Rows
                    ' This keeps the progress box and its cancel button responsive while the loop
                    ' blocks the UI thread.
                    Application.DoEvents()

                    'Check if the Process was Cancelled to skip the remaining songs
                    If MyBase.ProgressCancelled Then
                        'User chose to cancel the Process
                        Continue For
                    End If

                    'Pull internal data for easier reading
                    Dim PlayCount As Integer = Convert.ToInt32(row("playcount"))
                    ' A DBNull here makes Convert throw. The outer Catch then ends the whole run
                    ' and skips the remaining rows.
                    Dim rating As Integer = Convert.ToInt32(row("rating"))
                    Dim LastPlayed As DateTime = Convert.ToDateTime(row("lastplayed"))

                    ' A DBNull field becomes an empty string, and an empty title is skipped by the
                    ' check below.
                    Dim title As String = row("title").ToString
                    Dim album As String = row("album").ToString
                    Dim artist As String = row("artist").ToString

                    'Update Progress
                    currProgress += 1
                    ' The counter rises before the search, so the bar reaches the row count even
                    ' when songs are not found.
                    MyBase.OnProgressUpdate(String.Format(textRes.GetString("MSG_SEARCHING_FOR_SONG"), Environment.NewLine, title, artist, album), currProgress)

                    'Search for the song on the current playlist selected in iPod
                    If title Is Nothing = False AndAlso title.Length > 0 Then
                        ' Search matches on the song-name field only and can return looser
                        ' matches, so each track's name, album and artist are compared exactly
                        ' below. It can also yield Nothing, which is checked next.
                        Dim SearchResults As iTunesLib.IITTrackCollection = playlistToWriteTo.Search(title, iTunesLib.ITPlaylistSearchField.ITPlaylistSearchFieldSongNames)

                        If SearchResults Is Nothing = False Then
                            'loop through the songs and check which is the right one
                            For Each track As iTunesLib.IITTrack In SearchResults
                                ' Every track that matches all three fields is updated, so
                                ' duplicate copies in the playlist all receive the same values.
                                If track.Name = title Then
                                    ' The row values come from ToString and are never Nothing, so
                                    ' a track with no album matches a row with an empty album.
                                    If track.Album = album OrElse (track.Album Is Nothing AndAlso album.Length = 0) Then
                                        If track.Artist = artist OrElse (track.Artist Is Nothing AndAlso artist.Length = 0) Then
                                            'Try to write to Track Metadata
                                            Try
                                                ' Only the details chosen in the dialog are written.
                                                ' A failed write is ignored so that the remaining
                                                ' tracks still get updated.
                                                If UpdateRating = True Then track.Rating = rating
                                                If UpdatePlaycount = True Then track.PlayedCount = PlayCount
                                                If UpdateLastPlayed = True Then track.PlayedDate = LastPlayed
                                            Catch
                                                'Do Nothing Right Now
                                            End Try
                                        End If
                                    End If
                                End If
                            Next
                        End If
                    End If
                Next

                'iTunes stuff is written Automatically

                'Alert the User to Completion
                MessageBox.Show(textRes.GetString("MSG_FINISHED"), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            Else
                'No playlist was found
                MessageBox.Show(textRes.GetString("MSG_PLAYLIST_NOT_FOUND"), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            End If

            'Exit 
            Exit Sub
        Catch ex As Exception
            ' A failed COM activation, for example when iTunes is not installed, is recognized by
            ' this text. Any other error is logged.
            If ex.Message.IndexOf("not valid or not registered") > -1 Then
                MessageBox.Show(textRes.GetString("MSG_NO_ITUNES"), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            Else
                LogFile.WriteLog("iTunesInfoUpdate.btnOK_Click", ex.Message, True, True)
            End If
        Finally
            'Ensure that the Progress box is closed
            MyBase.OnProgressStop()
        End Try
    End Sub
End Class
