Partial Class WeatherChannel
    Inherits Galsato.Mark.Springfield.Libraries.PluginLibrary.InternetPlugin

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(WeatherChannel))
        Me.lvwItems = New System.Windows.Forms.ListView()
        Me.colSync = New System.Windows.Forms.ColumnHeader()
        Me.colId = New System.Windows.Forms.ColumnHeader()
        Me.colDays = New System.Windows.Forms.ColumnHeader()
        Me.colScale = New System.Windows.Forms.ColumnHeader()
        Me.colCode = New System.Windows.Forms.ColumnHeader()
        Me.colDescription = New System.Windows.Forms.ColumnHeader()
        Me.Splitter1 = New System.Windows.Forms.Splitter()
        Me.lvwPreview = New System.Windows.Forms.ListView()
        Me.colDate = New System.Windows.Forms.ColumnHeader()
        Me.colHigh = New System.Windows.Forms.ColumnHeader()
        Me.colLow = New System.Windows.Forms.ColumnHeader()
        Me.colDayCond = New System.Windows.Forms.ColumnHeader()
        Me.colDayPercip = New System.Windows.Forms.ColumnHeader()
        Me.colNightCond = New System.Windows.Forms.ColumnHeader()
        Me.colNightPercip = New System.Windows.Forms.ColumnHeader()
        Me.SuspendLayout()
        '
        'lvwItems
        '
        Me.lvwItems.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lvwItems.CheckBoxes = True
        Me.lvwItems.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colSync, Me.colId, Me.colDays, Me.colScale, Me.colCode, Me.colDescription})
        resources.ApplyResources(Me.lvwItems, "lvwItems")
        Me.lvwItems.FullRowSelect = True
        Me.lvwItems.GridLines = True
        Me.lvwItems.HideSelection = False
        Me.lvwItems.MultiSelect = False
        Me.lvwItems.Name = "lvwItems"
        Me.lvwItems.UseCompatibleStateImageBehavior = False
        Me.lvwItems.View = System.Windows.Forms.View.Details
        '
        'colSync
        '
        resources.ApplyResources(Me.colSync, "colSync")
        '
        'colId
        '
        resources.ApplyResources(Me.colId, "colId")
        '
        'colDays
        '
        resources.ApplyResources(Me.colDays, "colDays")
        '
        'colScale
        '
        resources.ApplyResources(Me.colScale, "colScale")
        '
        'colCode
        '
        resources.ApplyResources(Me.colCode, "colCode")
        '
        'colDescription
        '
        resources.ApplyResources(Me.colDescription, "colDescription")
        '
        'Splitter1
        '
        Me.Splitter1.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.Splitter1, "Splitter1")
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.TabStop = False
        '
        'lvwPreview
        '
        Me.lvwPreview.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lvwPreview.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colDate, Me.colHigh, Me.colLow, Me.colDayCond, Me.colDayPercip, Me.colNightCond, Me.colNightPercip})
        resources.ApplyResources(Me.lvwPreview, "lvwPreview")
        Me.lvwPreview.FullRowSelect = True
        Me.lvwPreview.GridLines = True
        Me.lvwPreview.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvwPreview.HideSelection = False
        Me.lvwPreview.MultiSelect = False
        Me.lvwPreview.Name = "lvwPreview"
        Me.lvwPreview.UseCompatibleStateImageBehavior = False
        Me.lvwPreview.View = System.Windows.Forms.View.Details
        '
        'colDate
        '
        resources.ApplyResources(Me.colDate, "colDate")
        '
        'colHigh
        '
        resources.ApplyResources(Me.colHigh, "colHigh")
        '
        'colLow
        '
        resources.ApplyResources(Me.colLow, "colLow")
        '
        'colDayCond
        '
        resources.ApplyResources(Me.colDayCond, "colDayCond")
        '
        'colDayPercip
        '
        resources.ApplyResources(Me.colDayPercip, "colDayPercip")
        '
        'colNightCond
        '
        resources.ApplyResources(Me.colNightCond, "colNightCond")
        '
        'colNightPercip
        '
        resources.ApplyResources(Me.colNightPercip, "colNightPercip")
        '
        'WeatherChannel
        '
        Me.ApplicationVersionRequired = "3.0.0.0"
        Me.CanSync = True
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.lvwPreview)
        Me.Controls.Add(Me.Splitter1)
        Me.Controls.Add(Me.lvwItems)
        Me.LoadByDefault = True
        Me.Name = "WeatherChannel"
        Me.PluginIcon = CType(resources.GetObject("$this.PluginIcon"), System.Drawing.Icon)
        Me.RequiresAddButton = True
        Me.RequiresEditButton = True
        Me.RequiresRemoveButton = True
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents lvwItems As System.Windows.Forms.ListView
    Friend WithEvents colSync As System.Windows.Forms.ColumnHeader
    Friend WithEvents colId As System.Windows.Forms.ColumnHeader
    Friend WithEvents colCode As System.Windows.Forms.ColumnHeader
    Friend WithEvents colDescription As System.Windows.Forms.ColumnHeader
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents lvwPreview As System.Windows.Forms.ListView
    Friend WithEvents colDate As System.Windows.Forms.ColumnHeader
    Friend WithEvents colDays As System.Windows.Forms.ColumnHeader
    Friend WithEvents colScale As System.Windows.Forms.ColumnHeader
    Friend WithEvents colHigh As System.Windows.Forms.ColumnHeader
    Friend WithEvents colLow As System.Windows.Forms.ColumnHeader
    Friend WithEvents colDayCond As System.Windows.Forms.ColumnHeader
    Friend WithEvents colDayPercip As System.Windows.Forms.ColumnHeader
    Friend WithEvents colNightCond As System.Windows.Forms.ColumnHeader
    Friend WithEvents colNightPercip As System.Windows.Forms.ColumnHeader

End Class
