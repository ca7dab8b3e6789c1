Imports Galsato.Mark.Springfield.Libraries.PluginLibrary

Partial Class FolderFile
    Inherits BasePlugin

    'Form overrides dispose to clean up the component list.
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
    Friend WithEvents colSync As System.Windows.Forms.ColumnHeader
    Friend WithEvents colId As System.Windows.Forms.ColumnHeader
    Friend WithEvents colDesc As System.Windows.Forms.ColumnHeader
    Friend WithEvents colPath As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColFile As System.Windows.Forms.ColumnHeader
    Friend WithEvents colIncludeSubDirs As System.Windows.Forms.ColumnHeader
    Friend WithEvents colDest As System.Windows.Forms.ColumnHeader
    Friend WithEvents splSplitter As System.Windows.Forms.Splitter
    Friend WithEvents lvwPreview As System.Windows.Forms.ListView
    Friend WithEvents ofdAdd As System.Windows.Forms.OpenFileDialog
    Friend WithEvents fbdAdd As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents colSourcePath As System.Windows.Forms.ColumnHeader
    Friend WithEvents colDestPath As System.Windows.Forms.ColumnHeader

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FolderFile))
        Me.lvwItems = New System.Windows.Forms.ListView
        Me.colSync = New System.Windows.Forms.ColumnHeader
        Me.colId = New System.Windows.Forms.ColumnHeader
        Me.colDesc = New System.Windows.Forms.ColumnHeader
        Me.colPath = New System.Windows.Forms.ColumnHeader
        Me.ColFile = New System.Windows.Forms.ColumnHeader
        Me.colIncludeSubDirs = New System.Windows.Forms.ColumnHeader
        Me.colDest = New System.Windows.Forms.ColumnHeader
        Me.splSplitter = New System.Windows.Forms.Splitter
        Me.lvwPreview = New System.Windows.Forms.ListView
        Me.colSourcePath = New System.Windows.Forms.ColumnHeader
        Me.colDestPath = New System.Windows.Forms.ColumnHeader
        Me.ofdAdd = New System.Windows.Forms.OpenFileDialog
        Me.fbdAdd = New System.Windows.Forms.FolderBrowserDialog
        Me.SuspendLayout()
        '
        'lvwItems
        '
        Me.lvwItems.AllowDrop = True
        Me.lvwItems.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lvwItems.CheckBoxes = True
        Me.lvwItems.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colSync, Me.colId, Me.colDesc, Me.colPath, Me.ColFile, Me.colIncludeSubDirs, Me.colDest})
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
        'colDesc
        '
        resources.ApplyResources(Me.colDesc, "colDesc")
        '
        'colPath
        '
        resources.ApplyResources(Me.colPath, "colPath")
        '
        'ColFile
        '
        resources.ApplyResources(Me.ColFile, "ColFile")
        '
        'colIncludeSubDirs
        '
        resources.ApplyResources(Me.colIncludeSubDirs, "colIncludeSubDirs")
        '
        'colDest
        '
        resources.ApplyResources(Me.colDest, "colDest")
        '
        'splSplitter
        '
        Me.splSplitter.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.splSplitter, "splSplitter")
        Me.splSplitter.Name = "splSplitter"
        Me.splSplitter.TabStop = False
        '
        'lvwPreview
        '
        Me.lvwPreview.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lvwPreview.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colSourcePath, Me.colDestPath})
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
        'colSourcePath
        '
        resources.ApplyResources(Me.colSourcePath, "colSourcePath")
        '
        'colDestPath
        '
        resources.ApplyResources(Me.colDestPath, "colDestPath")
        '
        'ofdAdd
        '
        Me.ofdAdd.AddExtension = False
        Me.ofdAdd.Multiselect = True
        '
        'FolderFile
        '
        resources.ApplyResources(Me, "$this")
        Me.ApplicationVersionRequired = "3.0.0.0"
        Me.CanSync = True
        Me.Controls.Add(Me.lvwPreview)
        Me.Controls.Add(Me.splSplitter)
        Me.Controls.Add(Me.lvwItems)
        Me.HasSettingsControl = True
        Me.LoadByDefault = True
        Me.Name = "FolderFile"
        Me.PluginIcon = CType(resources.GetObject("$this.PluginIcon"), System.Drawing.Icon)
        Me.RequiresAddButton = True
        Me.RequiresEditButton = True
        Me.RequiresRemoveButton = True
        Me.WorksWithShuffle = True
        Me.ResumeLayout(False)

    End Sub

End Class
