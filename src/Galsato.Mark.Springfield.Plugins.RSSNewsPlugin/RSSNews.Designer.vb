Partial Class RSSNews
#Region " Windows Form Designer generated code "

    'UserControl overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents lvwFeeds As System.Windows.Forms.ListView
    Friend WithEvents lvwNews As System.Windows.Forms.ListView
    Friend WithEvents splSplitter As System.Windows.Forms.Splitter
    Friend WithEvents colSync As System.Windows.Forms.ColumnHeader
    Friend WithEvents colId As System.Windows.Forms.ColumnHeader
    Friend WithEvents colDesc As System.Windows.Forms.ColumnHeader
    Friend WithEvents colURL As System.Windows.Forms.ColumnHeader
    Friend WithEvents colFullStory As System.Windows.Forms.ColumnHeader
    Friend WithEvents colPubDate As System.Windows.Forms.ColumnHeader
    Friend WithEvents colTitle As System.Windows.Forms.ColumnHeader
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(RSSNews))
        Me.lvwFeeds = New System.Windows.Forms.ListView
        Me.colSync = New System.Windows.Forms.ColumnHeader
        Me.colId = New System.Windows.Forms.ColumnHeader
        Me.colDesc = New System.Windows.Forms.ColumnHeader
        Me.colURL = New System.Windows.Forms.ColumnHeader
        Me.colFullStory = New System.Windows.Forms.ColumnHeader
        Me.lvwNews = New System.Windows.Forms.ListView
        Me.colPubDate = New System.Windows.Forms.ColumnHeader
        Me.colTitle = New System.Windows.Forms.ColumnHeader
        Me.splSplitter = New System.Windows.Forms.Splitter
        Me.SuspendLayout()
        '
        'lvwFeeds
        '
        Me.lvwFeeds.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lvwFeeds.CheckBoxes = True
        Me.lvwFeeds.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colSync, Me.colId, Me.colDesc, Me.colURL, Me.colFullStory})
        resources.ApplyResources(Me.lvwFeeds, "lvwFeeds")
        Me.lvwFeeds.FullRowSelect = True
        Me.lvwFeeds.GridLines = True
        Me.lvwFeeds.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvwFeeds.HideSelection = False
        Me.lvwFeeds.Name = "lvwFeeds"
        Me.lvwFeeds.UseCompatibleStateImageBehavior = False
        Me.lvwFeeds.View = System.Windows.Forms.View.Details
        '
        'colSync
        '
        resources.ApplyResources(Me.colSync, "colSync")
        '
        'colId
        '
        resources.ApplyResources(Me.colId, "colId")
        '
        'colDesc
        '
        resources.ApplyResources(Me.colDesc, "colDesc")
        '
        'colURL
        '
        resources.ApplyResources(Me.colURL, "colURL")
        '
        'colFullStory
        '
        resources.ApplyResources(Me.colFullStory, "colFullStory")
        '
        'lvwNews
        '
        Me.lvwNews.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lvwNews.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colPubDate, Me.colTitle})
        resources.ApplyResources(Me.lvwNews, "lvwNews")
        Me.lvwNews.FullRowSelect = True
        Me.lvwNews.GridLines = True
        Me.lvwNews.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvwNews.HideSelection = False
        Me.lvwNews.MultiSelect = False
        Me.lvwNews.Name = "lvwNews"
        Me.lvwNews.UseCompatibleStateImageBehavior = False
        Me.lvwNews.View = System.Windows.Forms.View.Details
        '
        'colPubDate
        '
        resources.ApplyResources(Me.colPubDate, "colPubDate")
        '
        'colTitle
        '
        resources.ApplyResources(Me.colTitle, "colTitle")
        '
        'splSplitter
        '
        Me.splSplitter.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.splSplitter, "splSplitter")
        Me.splSplitter.Name = "splSplitter"
        Me.splSplitter.TabStop = False
        '
        'RSSNews
        '
        resources.ApplyResources(Me, "$this")
        Me.ApplicationVersionRequired = "3.0.0.0"
        Me.CanSync = True
        Me.Controls.Add(Me.splSplitter)
        Me.Controls.Add(Me.lvwNews)
        Me.Controls.Add(Me.lvwFeeds)
        Me.CustomButton1Icon = CType(resources.GetObject("$this.CustomButton1Icon"), System.Drawing.Icon)
        Me.HasSettingsControl = True
        Me.LoadByDefault = True
        Me.Name = "RSSNews"
        Me.PluginIcon = CType(resources.GetObject("$this.PluginIcon"), System.Drawing.Icon)
        Me.RequiresAddButton = True
        Me.RequiresCustomButton1 = True
        Me.RequiresEditButton = True
        Me.RequiresRemoveButton = True
        Me.ResumeLayout(False)

    End Sub

#End Region
End Class
