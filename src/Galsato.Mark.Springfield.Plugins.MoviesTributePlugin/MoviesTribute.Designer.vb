Imports Galsato.Mark.Springfield.Libraries.PluginLibrary

Partial Public Class MoviesTribute
    Inherits InternetPlugin

    'UserControl overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents lvwItems As System.Windows.Forms.ListView
    Friend WithEvents colSync As System.Windows.Forms.ColumnHeader
    Friend WithEvents colId As System.Windows.Forms.ColumnHeader
    Friend WithEvents colCode As System.Windows.Forms.ColumnHeader
    Friend WithEvents colTheater As System.Windows.Forms.ColumnHeader
    Friend WithEvents colCity As System.Windows.Forms.ColumnHeader
    Friend WithEvents splSpitter As System.Windows.Forms.Splitter
    Friend WithEvents lvwPreview As System.Windows.Forms.ListView
    Friend WithEvents colTitle As System.Windows.Forms.ColumnHeader
    Friend WithEvents colRating As System.Windows.Forms.ColumnHeader
    Friend WithEvents colTimes As System.Windows.Forms.ColumnHeader
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MoviesTribute))
        Me.lvwItems = New System.Windows.Forms.ListView()
        Me.colSync = New System.Windows.Forms.ColumnHeader()
        Me.colId = New System.Windows.Forms.ColumnHeader()
        Me.colCode = New System.Windows.Forms.ColumnHeader()
        Me.colTheater = New System.Windows.Forms.ColumnHeader()
        Me.colCity = New System.Windows.Forms.ColumnHeader()
        Me.splSpitter = New System.Windows.Forms.Splitter()
        Me.lvwPreview = New System.Windows.Forms.ListView()
        Me.colTitle = New System.Windows.Forms.ColumnHeader()
        Me.colRating = New System.Windows.Forms.ColumnHeader()
        Me.colTimes = New System.Windows.Forms.ColumnHeader()
        Me.SuspendLayout()
        '
        'lvwItems
        '
        Me.lvwItems.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lvwItems.CheckBoxes = True
        Me.lvwItems.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colSync, Me.colId, Me.colCode, Me.colTheater, Me.colCity})
        resources.ApplyResources(Me.lvwItems, "lvwItems")
        Me.lvwItems.FullRowSelect = True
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
        'colCode
        '
        resources.ApplyResources(Me.colCode, "colCode")
        '
        'colTheater
        '
        resources.ApplyResources(Me.colTheater, "colTheater")
        '
        'colCity
        '
        resources.ApplyResources(Me.colCity, "colCity")
        '
        'splSpitter
        '
        Me.splSpitter.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.splSpitter, "splSpitter")
        Me.splSpitter.Name = "splSpitter"
        Me.splSpitter.TabStop = False
        '
        'lvwPreview
        '
        Me.lvwPreview.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colTitle, Me.colRating, Me.colTimes})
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
        'colTitle
        '
        resources.ApplyResources(Me.colTitle, "colTitle")
        '
        'colRating
        '
        resources.ApplyResources(Me.colRating, "colRating")
        '
        'colTimes
        '
        resources.ApplyResources(Me.colTimes, "colTimes")
        '
        'MoviesTribute
        '
        Me.ApplicationVersionRequired = "3.0.0.0"
        Me.CanSync = True
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.lvwPreview)
        Me.Controls.Add(Me.splSpitter)
        Me.Controls.Add(Me.lvwItems)
        Me.HasSettingsControl = True
        Me.Name = "MoviesTribute"
        Me.PluginIcon = CType(resources.GetObject("$this.PluginIcon"), System.Drawing.Icon)
        Me.RequiresAddButton = True
        Me.RequiresRemoveButton = True
        Me.ResumeLayout(False)

    End Sub

End Class
