<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SelectPlugin
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SelectPlugin))
        Me.imlPlugins = New System.Windows.Forms.ImageList(Me.components)
        Me.lvwPlugins = New System.Windows.Forms.ListView
        Me.colLoad = New System.Windows.Forms.ColumnHeader
        Me.colPluginName = New System.Windows.Forms.ColumnHeader
        Me.colCaption = New System.Windows.Forms.ColumnHeader
        Me.colDesc = New System.Windows.Forms.ColumnHeader
        Me.colVersion = New System.Windows.Forms.ColumnHeader
        Me.label1 = New System.Windows.Forms.Label
        Me.btnDefaults = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnOK = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'imlPlugins
        '
        Me.imlPlugins.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        resources.ApplyResources(Me.imlPlugins, "imlPlugins")
        Me.imlPlugins.TransparentColor = System.Drawing.Color.Transparent
        '
        'lvwPlugins
        '
        resources.ApplyResources(Me.lvwPlugins, "lvwPlugins")
        Me.lvwPlugins.CheckBoxes = True
        Me.lvwPlugins.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colLoad, Me.colPluginName, Me.colCaption, Me.colDesc, Me.colVersion})
        Me.lvwPlugins.FullRowSelect = True
        Me.lvwPlugins.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvwPlugins.HideSelection = False
        Me.lvwPlugins.MultiSelect = False
        Me.lvwPlugins.Name = "lvwPlugins"
        Me.lvwPlugins.SmallImageList = Me.imlPlugins
        Me.lvwPlugins.UseCompatibleStateImageBehavior = False
        Me.lvwPlugins.View = System.Windows.Forms.View.Details
        '
        'colLoad
        '
        resources.ApplyResources(Me.colLoad, "colLoad")
        '
        'colPluginName
        '
        resources.ApplyResources(Me.colPluginName, "colPluginName")
        '
        'colCaption
        '
        resources.ApplyResources(Me.colCaption, "colCaption")
        '
        'colDesc
        '
        resources.ApplyResources(Me.colDesc, "colDesc")
        '
        'colVersion
        '
        resources.ApplyResources(Me.colVersion, "colVersion")
        '
        'label1
        '
        resources.ApplyResources(Me.label1, "label1")
        Me.label1.Name = "label1"
        '
        'btnDefaults
        '
        resources.ApplyResources(Me.btnDefaults, "btnDefaults")
        Me.btnDefaults.Name = "btnDefaults"
        '
        'btnCancel
        '
        resources.ApplyResources(Me.btnCancel, "btnCancel")
        Me.btnCancel.Name = "btnCancel"
        '
        'btnOK
        '
        resources.ApplyResources(Me.btnOK, "btnOK")
        Me.btnOK.Name = "btnOK"
        '
        'SelectPlugin
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnDefaults)
        Me.Controls.Add(Me.lvwPlugins)
        Me.Controls.Add(Me.label1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SelectPlugin"
        Me.ShowInTaskbar = False
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents imlPlugins As System.Windows.Forms.ImageList
    Friend WithEvents lvwPlugins As System.Windows.Forms.ListView
    Friend WithEvents colLoad As System.Windows.Forms.ColumnHeader
    Friend WithEvents colPluginName As System.Windows.Forms.ColumnHeader
    Friend WithEvents colCaption As System.Windows.Forms.ColumnHeader
    Friend WithEvents colDesc As System.Windows.Forms.ColumnHeader
    Friend WithEvents colVersion As System.Windows.Forms.ColumnHeader
    Friend WithEvents label1 As System.Windows.Forms.Label
    Friend WithEvents btnDefaults As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
End Class
