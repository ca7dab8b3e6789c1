' Shows a Windows Forms dialog that lists the iTunes library playlists. The user picks one and
' ticks which of rating, play count and last-played to update, and read-only properties expose
' those choices after the dialog closes. Load fills the combo box from iTunes. OK checks that a
' playlist is selected and at least one box is ticked, then asks for confirmation before setting
' DialogResult to OK. Message texts come from the AppText resource table.
Imports System.Resources
Imports System.Windows.Forms
Public Class Parameters
    ' To use Resources for Text
    Dim textRes As New ResourceManager("Galsato.Mark.Springfield.Plugins.iTunesInfoUpdatePlugin.AppText", _
        System.Reflection.Assembly.GetExecutingAssembly())

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub Parameters_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '
        ' Populate control with Playlist Names
        '
        Try
            ' Any failure creating the iTunes COM object or reading its playlists goes to the
            ' Catch, which shows a notice and closes the form without setting DialogResult.
            Dim itune As New iTunesLib.iTunesAppClass()
            For Each playlist As iTunesLib.IITPlaylist In itune.LibrarySource.Playlists
                cboPlaylist.Items.Add(playlist.Name)
            Next
        Catch
            MessageBox.Show(textRes.GetString("MSG_NO_ITUNES"), _
                            Application.ProductName, _
                            MessageBoxButtons.OK, MessageBoxIcon.Information)
            Close()
        End Try

    End Sub
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' A Cancel result tells the caller that no update should run.
        DialogResult = DialogResult.Cancel
        Close()
    End Sub
    Public ReadOnly Property UpdateRating() As Boolean
        Get
            UpdateRating = chkRating.Checked
        End Get
    End Property
    Public ReadOnly Property UpdatePlaycount() As Boolean
        Get
            UpdatePlaycount = chkPlaycount.Checked
        End Get
    End Property
    Public ReadOnly Property UpdateLastPlayed() As Boolean
        Get
            UpdateLastPlayed = chkLastPlayed.Checked
        End Get
    End Property
    Public ReadOnly Property UpdatePlaylist() As String
        Get
            ' Returns an empty string when nothing is selected, so callers compare against ""
            ' rather than checking for Nothing.
            If cboPlaylist.SelectedIndex <> -1 Then
                UpdatePlaylist = cboPlaylist.Text
            Else
                UpdatePlaylist = ""
            End If
        End Get
    End Property
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim sAns As DialogResult
        Dim xFlag, xplayct As Boolean
        '
        ' Check if a Playlist has been selected
        '
        If cboPlaylist.SelectedIndex <> -1 Then
            '
            ' Are there values selected to update
            '
            xFlag = chkRating.Checked
            xplayct = chkPlaycount.Checked
            ' xFlag ends True if any of the three boxes is ticked. For example, with only play
            ' count ticked it starts False and becomes True here; assigning 1 converts to True.
            If chkLastPlayed.Checked Then xFlag = 1
            If xplayct Then xFlag = 1
            If xFlag Then
                ' Button2 makes No the default, so pressing Enter does not start the update.
                ' Answering No leaves the dialog open for changes.
                sAns = MessageBox.Show(textRes.GetString("MSG_VERIFY_UPDATE"), _
                                       Application.ProductName, _
                                       MessageBoxButtons.YesNo, MessageBoxIcon.Question, _
                                       MessageBoxDefaultButton.Button2)
                If sAns = DialogResult.Yes Then
                    DialogResult = DialogResult.OK
                    Close()
                End If
            Else
                MessageBox.Show(textRes.GetString("NO_VALUES_CHECKED"), _
                                       Application.ProductName, _
                                       MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Else
            MessageBox.Show(textRes.GetString("NO_PLAYLIST_SELECTED"), _
                                       Application.ProductName, _
                                       MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

    End Sub

End Class
