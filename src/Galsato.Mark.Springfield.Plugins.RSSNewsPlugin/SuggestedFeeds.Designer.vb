Partial Class SuggestedFeeds
	Inherits System.Windows.Forms.Form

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

	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer. 
	'Do not modify it using the code editor.
	Friend WithEvents label1 As System.Windows.Forms.Label
	Friend WithEvents lvwItems As System.Windows.Forms.ListView
	Friend WithEvents btnOK As System.Windows.Forms.Button
	Friend WithEvents btnCancel As System.Windows.Forms.Button
	Friend WithEvents colSelect As System.Windows.Forms.ColumnHeader
	Friend WithEvents colURL As System.Windows.Forms.ColumnHeader
	Friend WithEvents colCategory As System.Windows.Forms.ColumnHeader
	Friend WithEvents colTitle As System.Windows.Forms.ColumnHeader
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(SuggestedFeeds))
		Me.label1 = New System.Windows.Forms.Label
		Me.lvwItems = New System.Windows.Forms.ListView
		Me.colSelect = New System.Windows.Forms.ColumnHeader
		Me.colURL = New System.Windows.Forms.ColumnHeader
		Me.colCategory = New System.Windows.Forms.ColumnHeader
		Me.colTitle = New System.Windows.Forms.ColumnHeader
		Me.btnOK = New System.Windows.Forms.Button
		Me.btnCancel = New System.Windows.Forms.Button
		Me.SuspendLayout()
		' 
		' label1
		' 
		Me.label1.AccessibleDescription = resources.GetString("label1.AccessibleDescription")
		Me.label1.AccessibleName = resources.GetString("label1.AccessibleName")
		Me.label1.Anchor = CType(resources.GetObject("label1.Anchor"), System.Windows.Forms.AnchorStyles)
		Me.label1.AutoSize = CType(resources.GetObject("label1.AutoSize"), Boolean)
		Me.label1.Dock = CType(resources.GetObject("label1.Dock"), System.Windows.Forms.DockStyle)
		Me.label1.Enabled = CType(resources.GetObject("label1.Enabled"), Boolean)
		Me.label1.Font = CType(resources.GetObject("label1.Font"), System.Drawing.Font)
		Me.label1.Image = CType(resources.GetObject("label1.Image"), System.Drawing.Image)
		Me.label1.ImageAlign = CType(resources.GetObject("label1.ImageAlign"), System.Drawing.ContentAlignment)
		Me.label1.ImageIndex = CType(resources.GetObject("label1.ImageIndex"), Integer)
		Me.label1.ImeMode = CType(resources.GetObject("label1.ImeMode"), System.Windows.Forms.ImeMode)
		Me.label1.Location = CType(resources.GetObject("label1.Location"), System.Drawing.Point)
		Me.label1.Name = "label1"
		Me.label1.RightToLeft = CType(resources.GetObject("label1.RightToLeft"), System.Windows.Forms.RightToLeft)
		Me.label1.Size = CType(resources.GetObject("label1.Size"), System.Drawing.Size)
		Me.label1.TabIndex = CType(resources.GetObject("label1.TabIndex"), Integer)
		Me.label1.Text = resources.GetString("label1.Text")
		Me.label1.TextAlign = CType(resources.GetObject("label1.TextAlign"), System.Drawing.ContentAlignment)
		Me.label1.Visible = CType(resources.GetObject("label1.Visible"), Boolean)
		' 
		' lvwItems
		' 
		Me.lvwItems.AccessibleDescription = resources.GetString("lvwItems.AccessibleDescription")
		Me.lvwItems.AccessibleName = resources.GetString("lvwItems.AccessibleName")
		Me.lvwItems.Alignment = CType(resources.GetObject("lvwItems.Alignment"), System.Windows.Forms.ListViewAlignment)
		Me.lvwItems.Anchor = CType(resources.GetObject("lvwItems.Anchor"), System.Windows.Forms.AnchorStyles)
		Me.lvwItems.BackgroundImage = CType(resources.GetObject("lvwItems.BackgroundImage"), System.Drawing.Image)
		Me.lvwItems.CheckBoxes = True
		Me.lvwItems.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colSelect, Me.colURL, Me.colCategory, Me.colTitle})
		Me.lvwItems.Dock = CType(resources.GetObject("lvwItems.Dock"), System.Windows.Forms.DockStyle)
		Me.lvwItems.Enabled = CType(resources.GetObject("lvwItems.Enabled"), Boolean)
		Me.lvwItems.Font = CType(resources.GetObject("lvwItems.Font"), System.Drawing.Font)
		Me.lvwItems.FullRowSelect = True
		Me.lvwItems.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
		Me.lvwItems.HideSelection = False
		Me.lvwItems.ImeMode = CType(resources.GetObject("lvwItems.ImeMode"), System.Windows.Forms.ImeMode)
		Me.lvwItems.LabelWrap = CType(resources.GetObject("lvwItems.LabelWrap"), Boolean)
		Me.lvwItems.Location = CType(resources.GetObject("lvwItems.Location"), System.Drawing.Point)
		Me.lvwItems.MultiSelect = False
		Me.lvwItems.Name = "lvwItems"
		Me.lvwItems.RightToLeft = CType(resources.GetObject("lvwItems.RightToLeft"), System.Windows.Forms.RightToLeft)
		Me.lvwItems.Size = CType(resources.GetObject("lvwItems.Size"), System.Drawing.Size)
		Me.lvwItems.TabIndex = CType(resources.GetObject("lvwItems.TabIndex"), Integer)
		Me.lvwItems.Text = resources.GetString("lvwItems.Text")
		Me.lvwItems.View = System.Windows.Forms.View.Details
		Me.lvwItems.Visible = CType(resources.GetObject("lvwItems.Visible"), Boolean)
		' 
		' colSelect
		' 
		Me.colSelect.Text = resources.GetString("colSelect.Text")
		Me.colSelect.TextAlign = CType(resources.GetObject("colSelect.TextAlign"), System.Windows.Forms.HorizontalAlignment)
		Me.colSelect.Width = CType(resources.GetObject("colSelect.Width"), Integer)
		' 
		' colURL
		' 
		Me.colURL.Text = resources.GetString("colURL.Text")
		Me.colURL.TextAlign = CType(resources.GetObject("colURL.TextAlign"), System.Windows.Forms.HorizontalAlignment)
		Me.colURL.Width = CType(resources.GetObject("colURL.Width"), Integer)
		' 
		' colCategory
		' 
		Me.colCategory.Text = resources.GetString("colCategory.Text")
		Me.colCategory.TextAlign = CType(resources.GetObject("colCategory.TextAlign"), System.Windows.Forms.HorizontalAlignment)
		Me.colCategory.Width = CType(resources.GetObject("colCategory.Width"), Integer)
		' 
		' colTitle
		' 
		Me.colTitle.Text = resources.GetString("colTitle.Text")
		Me.colTitle.TextAlign = CType(resources.GetObject("colTitle.TextAlign"), System.Windows.Forms.HorizontalAlignment)
		Me.colTitle.Width = CType(resources.GetObject("colTitle.Width"), Integer)
		' 
		' btnOK
		' 
		Me.btnOK.AccessibleDescription = resources.GetString("btnOK.AccessibleDescription")
		Me.btnOK.AccessibleName = resources.GetString("btnOK.AccessibleName")
		Me.btnOK.Anchor = CType(resources.GetObject("btnOK.Anchor"), System.Windows.Forms.AnchorStyles)
		Me.btnOK.BackgroundImage = CType(resources.GetObject("btnOK.BackgroundImage"), System.Drawing.Image)
		Me.btnOK.Dock = CType(resources.GetObject("btnOK.Dock"), System.Windows.Forms.DockStyle)
		Me.btnOK.Enabled = CType(resources.GetObject("btnOK.Enabled"), Boolean)
		Me.btnOK.FlatStyle = CType(resources.GetObject("btnOK.FlatStyle"), System.Windows.Forms.FlatStyle)
		Me.btnOK.Font = CType(resources.GetObject("btnOK.Font"), System.Drawing.Font)
		Me.btnOK.Image = CType(resources.GetObject("btnOK.Image"), System.Drawing.Image)
		Me.btnOK.ImageAlign = CType(resources.GetObject("btnOK.ImageAlign"), System.Drawing.ContentAlignment)
		Me.btnOK.ImageIndex = CType(resources.GetObject("btnOK.ImageIndex"), Integer)
		Me.btnOK.ImeMode = CType(resources.GetObject("btnOK.ImeMode"), System.Windows.Forms.ImeMode)
		Me.btnOK.Location = CType(resources.GetObject("btnOK.Location"), System.Drawing.Point)
		Me.btnOK.Name = "btnOK"
		Me.btnOK.RightToLeft = CType(resources.GetObject("btnOK.RightToLeft"), System.Windows.Forms.RightToLeft)
		Me.btnOK.Size = CType(resources.GetObject("btnOK.Size"), System.Drawing.Size)
		Me.btnOK.TabIndex = CType(resources.GetObject("btnOK.TabIndex"), Integer)
		Me.btnOK.Text = resources.GetString("btnOK.Text")
		Me.btnOK.TextAlign = CType(resources.GetObject("btnOK.TextAlign"), System.Drawing.ContentAlignment)
		Me.btnOK.Visible = CType(resources.GetObject("btnOK.Visible"), Boolean)
		' 
		' btnCancel
		' 
		Me.btnCancel.AccessibleDescription = resources.GetString("btnCancel.AccessibleDescription")
		Me.btnCancel.AccessibleName = resources.GetString("btnCancel.AccessibleName")
		Me.btnCancel.Anchor = CType(resources.GetObject("btnCancel.Anchor"), System.Windows.Forms.AnchorStyles)
		Me.btnCancel.BackgroundImage = CType(resources.GetObject("btnCancel.BackgroundImage"), System.Drawing.Image)
		Me.btnCancel.Dock = CType(resources.GetObject("btnCancel.Dock"), System.Windows.Forms.DockStyle)
		Me.btnCancel.Enabled = CType(resources.GetObject("btnCancel.Enabled"), Boolean)
		Me.btnCancel.FlatStyle = CType(resources.GetObject("btnCancel.FlatStyle"), System.Windows.Forms.FlatStyle)
		Me.btnCancel.Font = CType(resources.GetObject("btnCancel.Font"), System.Drawing.Font)
		Me.btnCancel.Image = CType(resources.GetObject("btnCancel.Image"), System.Drawing.Image)
		Me.btnCancel.ImageAlign = CType(resources.GetObject("btnCancel.ImageAlign"), System.Drawing.ContentAlignment)
		Me.btnCancel.ImageIndex = CType(resources.GetObject("btnCancel.ImageIndex"), Integer)
		Me.btnCancel.ImeMode = CType(resources.GetObject("btnCancel.ImeMode"), System.Windows.Forms.ImeMode)
		Me.btnCancel.Location = CType(resources.GetObject("btnCancel.Location"), System.Drawing.Point)
		Me.btnCancel.Name = "btnCancel"
		Me.btnCancel.RightToLeft = CType(resources.GetObject("btnCancel.RightToLeft"), System.Windows.Forms.RightToLeft)
		Me.btnCancel.Size = CType(resources.GetObject("btnCancel.Size"), System.Drawing.Size)
		Me.btnCancel.TabIndex = CType(resources.GetObject("btnCancel.TabIndex"), Integer)
		Me.btnCancel.Text = resources.GetString("btnCancel.Text")
		Me.btnCancel.TextAlign = CType(resources.GetObject("btnCancel.TextAlign"), System.Drawing.ContentAlignment)
		Me.btnCancel.Visible = CType(resources.GetObject("btnCancel.Visible"), Boolean)
		' 
		' SuggestedFeeds
		' 
		Me.AccessibleDescription = resources.GetString("$this.AccessibleDescription")
		Me.AccessibleName = resources.GetString("$this.AccessibleName")
		Me.AutoScaleBaseSize = CType(resources.GetObject("$this.AutoScaleBaseSize"), System.Drawing.Size)
		Me.AutoScroll = CType(resources.GetObject("$this.AutoScroll"), Boolean)
		Me.AutoScrollMargin = CType(resources.GetObject("$this.AutoScrollMargin"), System.Drawing.Size)
		Me.AutoScrollMinSize = CType(resources.GetObject("$this.AutoScrollMinSize"), System.Drawing.Size)
		Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
		Me.ClientSize = CType(resources.GetObject("$this.ClientSize"), System.Drawing.Size)
		Me.Controls.Add(Me.btnCancel)
		Me.Controls.Add(Me.btnOK)
		Me.Controls.Add(Me.label1)
		Me.Controls.Add(Me.lvwItems)
		Me.Enabled = CType(resources.GetObject("$this.Enabled"), Boolean)
		Me.Font = CType(resources.GetObject("$this.Font"), System.Drawing.Font)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.ImeMode = CType(resources.GetObject("$this.ImeMode"), System.Windows.Forms.ImeMode)
		Me.Location = CType(resources.GetObject("$this.Location"), System.Drawing.Point)
		Me.MaximizeBox = False
		Me.MaximumSize = CType(resources.GetObject("$this.MaximumSize"), System.Drawing.Size)
		Me.MinimizeBox = False
		Me.MinimumSize = CType(resources.GetObject("$this.MinimumSize"), System.Drawing.Size)
		Me.Name = "SuggestedFeeds"
		Me.RightToLeft = CType(resources.GetObject("$this.RightToLeft"), System.Windows.Forms.RightToLeft)
		Me.ShowInTaskbar = False
		Me.StartPosition = CType(resources.GetObject("$this.StartPosition"), System.Windows.Forms.FormStartPosition)
		Me.Text = resources.GetString("$this.Text")
		Me.ResumeLayout(False)

	End Sub

End Class
