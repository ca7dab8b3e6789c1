Partial Class PlaylistTransfer
    Inherits Galsato.Mark.Springfield.Libraries.PluginLibrary.BasePlugin

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PlaylistTransfer))
        Me.pnlButtons = New System.Windows.Forms.Panel
        Me.btnUnselectAll = New System.Windows.Forms.Button
        Me.btnSelectAll = New System.Windows.Forms.Button
        Me.trvPlaylists = New System.Windows.Forms.TreeView
        Me.imlIcons = New System.Windows.Forms.ImageList(Me.components)
        Me.pnlButtons.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlButtons
        '
        Me.pnlButtons.BackColor = System.Drawing.SystemColors.Window
        Me.pnlButtons.Controls.Add(Me.btnUnselectAll)
        Me.pnlButtons.Controls.Add(Me.btnSelectAll)
        resources.ApplyResources(Me.pnlButtons, "pnlButtons")
        Me.pnlButtons.Name = "pnlButtons"
        '
        'btnUnselectAll
        '
        resources.ApplyResources(Me.btnUnselectAll, "btnUnselectAll")
        Me.btnUnselectAll.Name = "btnUnselectAll"
        '
        'btnSelectAll
        '
        resources.ApplyResources(Me.btnSelectAll, "btnSelectAll")
        Me.btnSelectAll.Name = "btnSelectAll"
        '
        'trvPlaylists
        '
        Me.trvPlaylists.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.trvPlaylists.CheckBoxes = True
        resources.ApplyResources(Me.trvPlaylists, "trvPlaylists")
        Me.trvPlaylists.ImageList = Me.imlIcons
        Me.trvPlaylists.ItemHeight = 18
        Me.trvPlaylists.Name = "trvPlaylists"
        Me.trvPlaylists.Nodes.AddRange(New System.Windows.Forms.TreeNode() {CType(resources.GetObject("trvPlaylists.Nodes"), System.Windows.Forms.TreeNode), CType(resources.GetObject("trvPlaylists.Nodes1"), System.Windows.Forms.TreeNode), CType(resources.GetObject("trvPlaylists.Nodes2"), System.Windows.Forms.TreeNode), CType(resources.GetObject("trvPlaylists.Nodes3"), System.Windows.Forms.TreeNode)})
        '
        'imlIcons
        '
        Me.imlIcons.ImageStream = CType(resources.GetObject("imlIcons.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imlIcons.TransparentColor = System.Drawing.Color.Transparent
        Me.imlIcons.Images.SetKeyName(0, "playlist16.png")
        Me.imlIcons.Images.SetKeyName(1, "folder16.png")
        '
        'PlaylistTransfer
        '
        Me.ApplicationVersionRequired = "3.0.0.0"
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.trvPlaylists)
        Me.Controls.Add(Me.pnlButtons)
        Me.CustomButton1Icon = CType(resources.GetObject("$this.CustomButton1Icon"), System.Drawing.Icon)
        Me.LoadByDefault = True
        Me.Name = "PlaylistTransfer"
        Me.PluginIcon = CType(resources.GetObject("$this.PluginIcon"), System.Drawing.Icon)
        Me.RequiresCustomButton1 = True
        Me.RequiresiPod = True
        Me.pnlButtons.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlButtons As System.Windows.Forms.Panel
    Friend WithEvents btnUnselectAll As System.Windows.Forms.Button
    Friend WithEvents btnSelectAll As System.Windows.Forms.Button
    Friend WithEvents trvPlaylists As System.Windows.Forms.TreeView
    Friend WithEvents imlIcons As System.Windows.Forms.ImageList
End Class
