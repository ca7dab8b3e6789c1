Partial Public Class Edit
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

	Friend WithEvents txtURL As System.Windows.Forms.TextBox
	Friend WithEvents txtDescription As System.Windows.Forms.TextBox
	Friend WithEvents label1 As System.Windows.Forms.Label
	Friend WithEvents lblURL As System.Windows.Forms.Label
	Friend WithEvents btnOK As System.Windows.Forms.Button
	Friend WithEvents btnCancel As System.Windows.Forms.Button
	Friend WithEvents chkFullStory As System.Windows.Forms.CheckBox
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Edit))
		Me.chkFullStory = New System.Windows.Forms.CheckBox
		Me.txtURL = New System.Windows.Forms.TextBox
		Me.txtDescription = New System.Windows.Forms.TextBox
		Me.label1 = New System.Windows.Forms.Label
		Me.lblURL = New System.Windows.Forms.Label
		Me.btnOK = New System.Windows.Forms.Button
		Me.btnCancel = New System.Windows.Forms.Button
		Me.SuspendLayout()
		' 
		' chkFullStory
		' 
		Me.chkFullStory.AccessibleDescription = resources.GetString("chkFullStory.AccessibleDescription")
		Me.chkFullStory.AccessibleName = resources.GetString("chkFullStory.AccessibleName")
		Me.chkFullStory.Anchor = CType(resources.GetObject("chkFullStory.Anchor"), System.Windows.Forms.AnchorStyles)
		Me.chkFullStory.Appearance = CType(resources.GetObject("chkFullStory.Appearance"), System.Windows.Forms.Appearance)
		Me.chkFullStory.BackgroundImage = CType(resources.GetObject("chkFullStory.BackgroundImage"), System.Drawing.Image)
		Me.chkFullStory.CheckAlign = CType(resources.GetObject("chkFullStory.CheckAlign"), System.Drawing.ContentAlignment)
		Me.chkFullStory.Dock = CType(resources.GetObject("chkFullStory.Dock"), System.Windows.Forms.DockStyle)
		Me.chkFullStory.Enabled = CType(resources.GetObject("chkFullStory.Enabled"), Boolean)
		Me.chkFullStory.FlatStyle = CType(resources.GetObject("chkFullStory.FlatStyle"), System.Windows.Forms.FlatStyle)
		Me.chkFullStory.Font = CType(resources.GetObject("chkFullStory.Font"), System.Drawing.Font)
		Me.chkFullStory.Image = CType(resources.GetObject("chkFullStory.Image"), System.Drawing.Image)
		Me.chkFullStory.ImageAlign = CType(resources.GetObject("chkFullStory.ImageAlign"), System.Drawing.ContentAlignment)
		Me.chkFullStory.ImageIndex = CType(resources.GetObject("chkFullStory.ImageIndex"), Integer)
		Me.chkFullStory.ImeMode = CType(resources.GetObject("chkFullStory.ImeMode"), System.Windows.Forms.ImeMode)
		Me.chkFullStory.Location = CType(resources.GetObject("chkFullStory.Location"), System.Drawing.Point)
		Me.chkFullStory.Name = "chkFullStory"
		Me.chkFullStory.RightToLeft = CType(resources.GetObject("chkFullStory.RightToLeft"), System.Windows.Forms.RightToLeft)
		Me.chkFullStory.Size = CType(resources.GetObject("chkFullStory.Size"), System.Drawing.Size)
		Me.chkFullStory.TabIndex = CType(resources.GetObject("chkFullStory.TabIndex"), Integer)
		Me.chkFullStory.Text = resources.GetString("chkFullStory.Text")
		Me.chkFullStory.TextAlign = CType(resources.GetObject("chkFullStory.TextAlign"), System.Drawing.ContentAlignment)
		Me.chkFullStory.Visible = CType(resources.GetObject("chkFullStory.Visible"), Boolean)
		' 
		' txtURL
		' 
		Me.txtURL.AccessibleDescription = resources.GetString("txtURL.AccessibleDescription")
		Me.txtURL.AccessibleName = resources.GetString("txtURL.AccessibleName")
		Me.txtURL.Anchor = CType(resources.GetObject("txtURL.Anchor"), System.Windows.Forms.AnchorStyles)
		Me.txtURL.AutoSize = CType(resources.GetObject("txtURL.AutoSize"), Boolean)
		Me.txtURL.BackgroundImage = CType(resources.GetObject("txtURL.BackgroundImage"), System.Drawing.Image)
		Me.txtURL.Dock = CType(resources.GetObject("txtURL.Dock"), System.Windows.Forms.DockStyle)
		Me.txtURL.Enabled = CType(resources.GetObject("txtURL.Enabled"), Boolean)
		Me.txtURL.Font = CType(resources.GetObject("txtURL.Font"), System.Drawing.Font)
		Me.txtURL.ImeMode = CType(resources.GetObject("txtURL.ImeMode"), System.Windows.Forms.ImeMode)
		Me.txtURL.Location = CType(resources.GetObject("txtURL.Location"), System.Drawing.Point)
		Me.txtURL.MaxLength = CType(resources.GetObject("txtURL.MaxLength"), Integer)
		Me.txtURL.Multiline = CType(resources.GetObject("txtURL.Multiline"), Boolean)
		Me.txtURL.Name = "txtURL"
		Me.txtURL.PasswordChar = CType(resources.GetObject("txtURL.PasswordChar"), Char)
		Me.txtURL.RightToLeft = CType(resources.GetObject("txtURL.RightToLeft"), System.Windows.Forms.RightToLeft)
		Me.txtURL.ScrollBars = CType(resources.GetObject("txtURL.ScrollBars"), System.Windows.Forms.ScrollBars)
		Me.txtURL.Size = CType(resources.GetObject("txtURL.Size"), System.Drawing.Size)
		Me.txtURL.TabIndex = CType(resources.GetObject("txtURL.TabIndex"), Integer)
		Me.txtURL.Text = resources.GetString("txtURL.Text")
		Me.txtURL.TextAlign = CType(resources.GetObject("txtURL.TextAlign"), System.Windows.Forms.HorizontalAlignment)
		Me.txtURL.Visible = CType(resources.GetObject("txtURL.Visible"), Boolean)
		Me.txtURL.WordWrap = CType(resources.GetObject("txtURL.WordWrap"), Boolean)
		' 
		' txtDescription
		' 
		Me.txtDescription.AccessibleDescription = resources.GetString("txtDescription.AccessibleDescription")
		Me.txtDescription.AccessibleName = resources.GetString("txtDescription.AccessibleName")
		Me.txtDescription.Anchor = CType(resources.GetObject("txtDescription.Anchor"), System.Windows.Forms.AnchorStyles)
		Me.txtDescription.AutoSize = CType(resources.GetObject("txtDescription.AutoSize"), Boolean)
		Me.txtDescription.BackgroundImage = CType(resources.GetObject("txtDescription.BackgroundImage"), System.Drawing.Image)
		Me.txtDescription.Dock = CType(resources.GetObject("txtDescription.Dock"), System.Windows.Forms.DockStyle)
		Me.txtDescription.Enabled = CType(resources.GetObject("txtDescription.Enabled"), Boolean)
		Me.txtDescription.Font = CType(resources.GetObject("txtDescription.Font"), System.Drawing.Font)
		Me.txtDescription.ImeMode = CType(resources.GetObject("txtDescription.ImeMode"), System.Windows.Forms.ImeMode)
		Me.txtDescription.Location = CType(resources.GetObject("txtDescription.Location"), System.Drawing.Point)
		Me.txtDescription.MaxLength = CType(resources.GetObject("txtDescription.MaxLength"), Integer)
		Me.txtDescription.Multiline = CType(resources.GetObject("txtDescription.Multiline"), Boolean)
		Me.txtDescription.Name = "txtDescription"
		Me.txtDescription.PasswordChar = CType(resources.GetObject("txtDescription.PasswordChar"), Char)
		Me.txtDescription.RightToLeft = CType(resources.GetObject("txtDescription.RightToLeft"), System.Windows.Forms.RightToLeft)
		Me.txtDescription.ScrollBars = CType(resources.GetObject("txtDescription.ScrollBars"), System.Windows.Forms.ScrollBars)
		Me.txtDescription.Size = CType(resources.GetObject("txtDescription.Size"), System.Drawing.Size)
		Me.txtDescription.TabIndex = CType(resources.GetObject("txtDescription.TabIndex"), Integer)
		Me.txtDescription.Text = resources.GetString("txtDescription.Text")
		Me.txtDescription.TextAlign = CType(resources.GetObject("txtDescription.TextAlign"), System.Windows.Forms.HorizontalAlignment)
		Me.txtDescription.Visible = CType(resources.GetObject("txtDescription.Visible"), Boolean)
		Me.txtDescription.WordWrap = CType(resources.GetObject("txtDescription.WordWrap"), Boolean)
		' 
		' label1
		' 
		Me.label1.AccessibleDescription = resources.GetString("label1.AccessibleDescription")
		Me.label1.AccessibleName = resources.GetString("label1.AccessibleName")
		Me.label1.Anchor = CType(resources.GetObject("label1.Anchor"), System.Windows.Forms.AnchorStyles)
		Me.label1.AutoSize = CType(resources.GetObject("label1.AutoSize"), Boolean)
		Me.label1.BackColor = System.Drawing.Color.Transparent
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
		' lblURL
		' 
		Me.lblURL.AccessibleDescription = resources.GetString("lblURL.AccessibleDescription")
		Me.lblURL.AccessibleName = resources.GetString("lblURL.AccessibleName")
		Me.lblURL.Anchor = CType(resources.GetObject("lblURL.Anchor"), System.Windows.Forms.AnchorStyles)
		Me.lblURL.AutoSize = CType(resources.GetObject("lblURL.AutoSize"), Boolean)
		Me.lblURL.BackColor = System.Drawing.Color.Transparent
		Me.lblURL.Dock = CType(resources.GetObject("lblURL.Dock"), System.Windows.Forms.DockStyle)
		Me.lblURL.Enabled = CType(resources.GetObject("lblURL.Enabled"), Boolean)
		Me.lblURL.Font = CType(resources.GetObject("lblURL.Font"), System.Drawing.Font)
		Me.lblURL.Image = CType(resources.GetObject("lblURL.Image"), System.Drawing.Image)
		Me.lblURL.ImageAlign = CType(resources.GetObject("lblURL.ImageAlign"), System.Drawing.ContentAlignment)
		Me.lblURL.ImageIndex = CType(resources.GetObject("lblURL.ImageIndex"), Integer)
		Me.lblURL.ImeMode = CType(resources.GetObject("lblURL.ImeMode"), System.Windows.Forms.ImeMode)
		Me.lblURL.Location = CType(resources.GetObject("lblURL.Location"), System.Drawing.Point)
		Me.lblURL.Name = "lblURL"
		Me.lblURL.RightToLeft = CType(resources.GetObject("lblURL.RightToLeft"), System.Windows.Forms.RightToLeft)
		Me.lblURL.Size = CType(resources.GetObject("lblURL.Size"), System.Drawing.Size)
		Me.lblURL.TabIndex = CType(resources.GetObject("lblURL.TabIndex"), Integer)
		Me.lblURL.Text = resources.GetString("lblURL.Text")
		Me.lblURL.TextAlign = CType(resources.GetObject("lblURL.TextAlign"), System.Drawing.ContentAlignment)
		Me.lblURL.Visible = CType(resources.GetObject("lblURL.Visible"), Boolean)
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
		' Edit
		' 
		Me.AccessibleDescription = resources.GetString("$this.AccessibleDescription")
		Me.AccessibleName = resources.GetString("$this.AccessibleName")
		Me.AutoScaleBaseSize = CType(resources.GetObject("$this.AutoScaleBaseSize"), System.Drawing.Size)
		Me.AutoScroll = CType(resources.GetObject("$this.AutoScroll"), Boolean)
		Me.AutoScrollMargin = CType(resources.GetObject("$this.AutoScrollMargin"), System.Drawing.Size)
		Me.AutoScrollMinSize = CType(resources.GetObject("$this.AutoScrollMinSize"), System.Drawing.Size)
		Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
		Me.ClientSize = CType(resources.GetObject("$this.ClientSize"), System.Drawing.Size)
		Me.Controls.Add(Me.txtURL)
		Me.Controls.Add(Me.txtDescription)
		Me.Controls.Add(Me.btnCancel)
		Me.Controls.Add(Me.btnOK)
		Me.Controls.Add(Me.lblURL)
		Me.Controls.Add(Me.label1)
		Me.Controls.Add(Me.chkFullStory)
		Me.Enabled = CType(resources.GetObject("$this.Enabled"), Boolean)
		Me.Font = CType(resources.GetObject("$this.Font"), System.Drawing.Font)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.ImeMode = CType(resources.GetObject("$this.ImeMode"), System.Windows.Forms.ImeMode)
		Me.Location = CType(resources.GetObject("$this.Location"), System.Drawing.Point)
		Me.MaximizeBox = False
		Me.MaximumSize = CType(resources.GetObject("$this.MaximumSize"), System.Drawing.Size)
		Me.MinimizeBox = False
		Me.MinimumSize = CType(resources.GetObject("$this.MinimumSize"), System.Drawing.Size)
		Me.Name = "Edit"
		Me.RightToLeft = CType(resources.GetObject("$this.RightToLeft"), System.Windows.Forms.RightToLeft)
		Me.ShowInTaskbar = False
		Me.StartPosition = CType(resources.GetObject("$this.StartPosition"), System.Windows.Forms.FormStartPosition)
		Me.Text = resources.GetString("$this.Text")
		Me.ResumeLayout(False)

	End Sub

End Class
