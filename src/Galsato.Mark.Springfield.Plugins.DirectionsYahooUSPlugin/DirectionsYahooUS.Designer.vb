Partial Class DirectionsYahooUS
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
	Friend WithEvents splSpitter As System.Windows.Forms.Splitter
	Friend WithEvents colDescription As System.Windows.Forms.ColumnHeader
	Friend WithEvents txtPreview As System.Windows.Forms.TextBox

	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.  
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DirectionsYahooUS))
		Me.lvwItems = New System.Windows.Forms.ListView
		Me.colSelect = New System.Windows.Forms.ColumnHeader
		Me.colId = New System.Windows.Forms.ColumnHeader
		Me.colDescription = New System.Windows.Forms.ColumnHeader
		Me.splSpitter = New System.Windows.Forms.Splitter
		Me.txtPreview = New System.Windows.Forms.TextBox
		Me.SuspendLayout()
		'
		'lvwItems
		'
		Me.lvwItems.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.lvwItems.CheckBoxes = True
		Me.lvwItems.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colSelect, Me.colId, Me.colDescription})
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
		'colDescription
		'
		resources.ApplyResources(Me.colDescription, "colDescription")
		'
		'splSpitter
		'
		Me.splSpitter.BackColor = System.Drawing.SystemColors.Control
		resources.ApplyResources(Me.splSpitter, "splSpitter")
		Me.splSpitter.Name = "splSpitter"
		Me.splSpitter.TabStop = False
		'
		'txtPreview
		'
		resources.ApplyResources(Me.txtPreview, "txtPreview")
		Me.txtPreview.Name = "txtPreview"
		Me.txtPreview.ReadOnly = True
		'
		'DirectionsYahooUS
		'
		resources.ApplyResources(Me, "$this")
		Me.ApplicationVersionRequired = "3.0.0.0"
		Me.CanSync = True
		Me.Controls.Add(Me.txtPreview)
		Me.Controls.Add(Me.splSpitter)
		Me.Controls.Add(Me.lvwItems)
		Me.HasSettingsControl = True
		Me.LoadByDefault = True
		Me.Name = "DirectionsYahooUS"
		Me.PluginIcon = CType(resources.GetObject("$this.PluginIcon"), System.Drawing.Icon)
		Me.RequiresAddButton = True
		Me.RequiresEditButton = True
		Me.RequiresRemoveButton = True
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub

End Class
