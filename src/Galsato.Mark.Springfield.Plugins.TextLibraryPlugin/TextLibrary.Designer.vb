Partial Class TextLibrary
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TextLibrary))
        Me.lvwNotes = New System.Windows.Forms.ListView
        Me.colName = New System.Windows.Forms.ColumnHeader
        Me.colCategory = New System.Windows.Forms.ColumnHeader
        Me.splSplitter = New System.Windows.Forms.Splitter
        Me.txtPreview = New System.Windows.Forms.TextBox
        Me.SuspendLayout()
        '
        'lvwNotes
        '
        Me.lvwNotes.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lvwNotes.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colName, Me.colCategory})
        resources.ApplyResources(Me.lvwNotes, "lvwNotes")
        Me.lvwNotes.FullRowSelect = True
        Me.lvwNotes.HideSelection = False
        Me.lvwNotes.MultiSelect = False
        Me.lvwNotes.Name = "lvwNotes"
        Me.lvwNotes.UseCompatibleStateImageBehavior = False
        Me.lvwNotes.View = System.Windows.Forms.View.Details
        '
        'colName
        '
        resources.ApplyResources(Me.colName, "colName")
        '
        'colCategory
        '
        resources.ApplyResources(Me.colCategory, "colCategory")
        '
        'splSplitter
        '
        resources.ApplyResources(Me.splSplitter, "splSplitter")
        Me.splSplitter.Name = "splSplitter"
        Me.splSplitter.TabStop = False
        '
        'txtPreview
        '
        Me.txtPreview.BackColor = System.Drawing.SystemColors.Window
        Me.txtPreview.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.txtPreview, "txtPreview")
        Me.txtPreview.Name = "txtPreview"
        Me.txtPreview.ReadOnly = True
        '
        'TextLibrary
        '
        Me.ApplicationVersionRequired = "3.0.0.0"
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.txtPreview)
        Me.Controls.Add(Me.splSplitter)
        Me.Controls.Add(Me.lvwNotes)
        Me.LoadByDefault = True
        Me.Name = "TextLibrary"
        Me.PluginIcon = CType(resources.GetObject("$this.PluginIcon"), System.Drawing.Icon)
        Me.RequiresAddButton = True
        Me.RequiresEditButton = True
        Me.RequiresRemoveButton = True
        Me.RequiresiPod = True
        Me.RequiresiPodWithNotes = True
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lvwNotes As System.Windows.Forms.ListView
    Friend WithEvents colName As System.Windows.Forms.ColumnHeader
    Friend WithEvents colCategory As System.Windows.Forms.ColumnHeader
    Friend WithEvents splSplitter As System.Windows.Forms.Splitter
    Friend WithEvents txtPreview As System.Windows.Forms.TextBox
End Class
