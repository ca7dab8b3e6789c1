<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SongBrowserControl
    Inherits System.Windows.Forms.UserControl

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SongBrowserControl))
        Me.lblPlaylist = New System.Windows.Forms.Label
        Me.cboPlaylists = New System.Windows.Forms.ComboBox
        Me.lvwSongs = New System.Windows.Forms.ListView
        Me.colTitle = New System.Windows.Forms.ColumnHeader
        Me.colArtist = New System.Windows.Forms.ColumnHeader
        Me.colAlbum = New System.Windows.Forms.ColumnHeader
        Me.colGenre = New System.Windows.Forms.ColumnHeader
        Me.colRating = New System.Windows.Forms.ColumnHeader
        Me.colPlayCount = New System.Windows.Forms.ColumnHeader
        Me.colLastPlayed = New System.Windows.Forms.ColumnHeader
        Me.lblSongCount = New System.Windows.Forms.Label
        Me.btnSelectAll = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lblPlaylist
        '
        resources.ApplyResources(Me.lblPlaylist, "lblPlaylist")
        Me.lblPlaylist.Name = "lblPlaylist"
        '
        'cboPlaylists
        '
        resources.ApplyResources(Me.cboPlaylists, "cboPlaylists")
        Me.cboPlaylists.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPlaylists.Name = "cboPlaylists"
        '
        'lvwSongs
        '
        resources.ApplyResources(Me.lvwSongs, "lvwSongs")
        Me.lvwSongs.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colTitle, Me.colArtist, Me.colAlbum, Me.colGenre, Me.colRating, Me.colPlayCount, Me.colLastPlayed})
        Me.lvwSongs.FullRowSelect = True
        Me.lvwSongs.HideSelection = False
        Me.lvwSongs.MultiSelect = True
        Me.lvwSongs.Name = "lvwSongs"
        Me.lvwSongs.View = System.Windows.Forms.View.Details
        '
        'colTitle
        '
        resources.ApplyResources(Me.colTitle, "colTitle")
        '
        'colArtist
        '
        resources.ApplyResources(Me.colArtist, "colArtist")
        '
        'colAlbum
        '
        resources.ApplyResources(Me.colAlbum, "colAlbum")
        '
        'colGenre
        '
        resources.ApplyResources(Me.colGenre, "colGenre")
        '
        'colRating
        '
        resources.ApplyResources(Me.colRating, "colRating")
        '
        'colPlayCount
        '
        resources.ApplyResources(Me.colPlayCount, "colPlayCount")
        '
        'colLastPlayed
        '
        resources.ApplyResources(Me.colLastPlayed, "colLastPlayed")
        '
        'lblSongCount
        '
        resources.ApplyResources(Me.lblSongCount, "lblSongCount")
        Me.lblSongCount.Name = "lblSongCount"
        '
        'btnSelectAll
        '
        resources.ApplyResources(Me.btnSelectAll, "btnSelectAll")
        Me.btnSelectAll.Name = "btnSelectAll"
        '
        'SongBrowserControl
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.btnSelectAll)
        Me.Controls.Add(Me.lblSongCount)
        Me.Controls.Add(Me.lvwSongs)
        Me.Controls.Add(Me.cboPlaylists)
        Me.Controls.Add(Me.lblPlaylist)
        Me.Name = "SongBrowserControl"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblPlaylist As System.Windows.Forms.Label
    Friend WithEvents cboPlaylists As System.Windows.Forms.ComboBox
    Friend WithEvents lvwSongs As System.Windows.Forms.ListView
    Friend WithEvents colTitle As System.Windows.Forms.ColumnHeader
    Friend WithEvents colArtist As System.Windows.Forms.ColumnHeader
    Friend WithEvents colAlbum As System.Windows.Forms.ColumnHeader
    Friend WithEvents colGenre As System.Windows.Forms.ColumnHeader
    Friend WithEvents colRating As System.Windows.Forms.ColumnHeader
    Friend WithEvents colPlayCount As System.Windows.Forms.ColumnHeader
    Friend WithEvents colLastPlayed As System.Windows.Forms.ColumnHeader
    Friend WithEvents lblSongCount As System.Windows.Forms.Label
    Friend WithEvents btnSelectAll As System.Windows.Forms.Button

End Class
