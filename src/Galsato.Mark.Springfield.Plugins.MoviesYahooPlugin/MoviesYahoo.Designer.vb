Partial Class MoviesYahoo
    Inherits Galsato.Mark.Springfield.Libraries.PluginLibrary.InternetPlugin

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

    Friend WithEvents lvwItems As System.Windows.Forms.ListView
    Friend WithEvents colSelect As System.Windows.Forms.ColumnHeader
    Friend WithEvents colId As System.Windows.Forms.ColumnHeader
    Friend WithEvents colCode As System.Windows.Forms.ColumnHeader
    Friend WithEvents colTheater As System.Windows.Forms.ColumnHeader
    Friend WithEvents colZipDescription As System.Windows.Forms.ColumnHeader
    Friend WithEvents colZip As System.Windows.Forms.ColumnHeader
    Friend WithEvents splSpitter As System.Windows.Forms.Splitter
    Friend WithEvents lvwPreview As System.Windows.Forms.ListView
    Friend WithEvents colTitle As System.Windows.Forms.ColumnHeader
    Friend WithEvents colRating As System.Windows.Forms.ColumnHeader
    Friend WithEvents colTimes As System.Windows.Forms.ColumnHeader
    Friend WithEvents pnlDates As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lstDates As System.Windows.Forms.ListBox
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MoviesYahoo))
        Me.lvwItems = New System.Windows.Forms.ListView
        Me.colSelect = New System.Windows.Forms.ColumnHeader
        Me.colId = New System.Windows.Forms.ColumnHeader
        Me.colCode = New System.Windows.Forms.ColumnHeader
        Me.colTheater = New System.Windows.Forms.ColumnHeader
        Me.colZipDescription = New System.Windows.Forms.ColumnHeader
        Me.colZip = New System.Windows.Forms.ColumnHeader
        Me.splSpitter = New System.Windows.Forms.Splitter
        Me.lvwPreview = New System.Windows.Forms.ListView
        Me.colTitle = New System.Windows.Forms.ColumnHeader
        Me.colRating = New System.Windows.Forms.ColumnHeader
        Me.colTimes = New System.Windows.Forms.ColumnHeader
        Me.pnlDates = New System.Windows.Forms.Panel
        Me.lstDates = New System.Windows.Forms.ListBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.pnlDates.SuspendLayout()
        Me.SuspendLayout()
        '
        'lvwItems
        '
        Me.lvwItems.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lvwItems.CheckBoxes = True
        Me.lvwItems.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colSelect, Me.colId, Me.colCode, Me.colTheater, Me.colZipDescription, Me.colZip})
        resources.ApplyResources(Me.lvwItems, "lvwItems")
        Me.lvwItems.FullRowSelect = True
        Me.lvwItems.GridLines = True
        Me.lvwItems.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvwItems.HideSelection = False
        Me.lvwItems.MultiSelect = False
        Me.lvwItems.Name = "lvwItems"
        Me.lvwItems.UseCompatibleStateImageBehavior = False
        Me.lvwItems.View = System.Windows.Forms.View.Details
        '
        'colSelect
        '
        resources.ApplyResources(Me.colSelect, "colSelect")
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
        'colZipDescription
        '
        resources.ApplyResources(Me.colZipDescription, "colZipDescription")
        '
        'colZip
        '
        resources.ApplyResources(Me.colZip, "colZip")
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
        'pnlDates
        '
        Me.pnlDates.Controls.Add(Me.lstDates)
        Me.pnlDates.Controls.Add(Me.Label1)
        resources.ApplyResources(Me.pnlDates, "pnlDates")
        Me.pnlDates.Name = "pnlDates"
        '
        'lstDates
        '
        Me.lstDates.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.lstDates, "lstDates")
        Me.lstDates.Name = "lstDates"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label1.Name = "Label1"
        '
        'MoviesYahoo
        '
        Me.ApplicationVersionRequired = "3.0.0.0"
        Me.CanSync = True
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.lvwPreview)
        Me.Controls.Add(Me.pnlDates)
        Me.Controls.Add(Me.splSpitter)
        Me.Controls.Add(Me.lvwItems)
        Me.HasSettingsControl = True
        Me.LoadByDefault = True
        Me.Name = "MoviesYahoo"
        Me.PluginIcon = CType(resources.GetObject("$this.PluginIcon"), System.Drawing.Icon)
        Me.RequiresAddButton = True
        Me.RequiresRemoveButton = True
        Me.pnlDates.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
