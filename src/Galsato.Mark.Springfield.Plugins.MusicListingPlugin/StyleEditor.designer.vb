Partial Class StyleEditor
    Inherits System.Windows.Forms.Form

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso Not (components Is Nothing) Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(StyleEditor))
        Me.btnPreview = New System.Windows.Forms.Button
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.grpStyles = New System.Windows.Forms.GroupBox
        Me.lblSample = New System.Windows.Forms.Label
        Me.btnStyle = New System.Windows.Forms.Button
        Me.cboItems = New System.Windows.Forms.ComboBox
        Me.txtListTitle = New System.Windows.Forms.TextBox
        Me.label2 = New System.Windows.Forms.Label
        Me.fntDialog = New System.Windows.Forms.FontDialog
        Me.colDialog = New System.Windows.Forms.ColorDialog
        Me.grpStyles.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnPreview
        '
        Me.btnPreview.AccessibleDescription = resources.GetString("btnPreview.AccessibleDescription")
        Me.btnPreview.AccessibleName = resources.GetString("btnPreview.AccessibleName")
        Me.btnPreview.Anchor = CType(resources.GetObject("btnPreview.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.btnPreview.BackgroundImage = CType(resources.GetObject("btnPreview.BackgroundImage"), System.Drawing.Image)
        Me.btnPreview.Dock = CType(resources.GetObject("btnPreview.Dock"), System.Windows.Forms.DockStyle)
        Me.btnPreview.Enabled = CType(resources.GetObject("btnPreview.Enabled"), Boolean)
        Me.btnPreview.FlatStyle = CType(resources.GetObject("btnPreview.FlatStyle"), System.Windows.Forms.FlatStyle)
        Me.btnPreview.Font = CType(resources.GetObject("btnPreview.Font"), System.Drawing.Font)
        Me.btnPreview.Image = CType(resources.GetObject("btnPreview.Image"), System.Drawing.Image)
        Me.btnPreview.ImageAlign = CType(resources.GetObject("btnPreview.ImageAlign"), System.Drawing.ContentAlignment)
        Me.btnPreview.ImageIndex = CType(resources.GetObject("btnPreview.ImageIndex"), Integer)
        Me.btnPreview.ImeMode = CType(resources.GetObject("btnPreview.ImeMode"), System.Windows.Forms.ImeMode)
        Me.btnPreview.Location = CType(resources.GetObject("btnPreview.Location"), System.Drawing.Point)
        Me.btnPreview.Name = "btnPreview"
        Me.btnPreview.RightToLeft = CType(resources.GetObject("btnPreview.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.btnPreview.Size = CType(resources.GetObject("btnPreview.Size"), System.Drawing.Size)
        Me.btnPreview.TabIndex = CType(resources.GetObject("btnPreview.TabIndex"), Integer)
        Me.btnPreview.Text = resources.GetString("btnPreview.Text")
        Me.btnPreview.TextAlign = CType(resources.GetObject("btnPreview.TextAlign"), System.Drawing.ContentAlignment)
        Me.btnPreview.Visible = CType(resources.GetObject("btnPreview.Visible"), Boolean)
        '
        'btnOK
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
        'btnCancel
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
        'grpStyles
        '
        Me.grpStyles.AccessibleDescription = resources.GetString("grpStyles.AccessibleDescription")
        Me.grpStyles.AccessibleName = resources.GetString("grpStyles.AccessibleName")
        Me.grpStyles.Anchor = CType(resources.GetObject("grpStyles.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.grpStyles.BackgroundImage = CType(resources.GetObject("grpStyles.BackgroundImage"), System.Drawing.Image)
        Me.grpStyles.Controls.Add(Me.lblSample)
        Me.grpStyles.Controls.Add(Me.btnStyle)
        Me.grpStyles.Controls.Add(Me.cboItems)
        Me.grpStyles.Dock = CType(resources.GetObject("grpStyles.Dock"), System.Windows.Forms.DockStyle)
        Me.grpStyles.Enabled = CType(resources.GetObject("grpStyles.Enabled"), Boolean)
        Me.grpStyles.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.grpStyles.Font = CType(resources.GetObject("grpStyles.Font"), System.Drawing.Font)
        Me.grpStyles.ImeMode = CType(resources.GetObject("grpStyles.ImeMode"), System.Windows.Forms.ImeMode)
        Me.grpStyles.Location = CType(resources.GetObject("grpStyles.Location"), System.Drawing.Point)
        Me.grpStyles.Name = "grpStyles"
        Me.grpStyles.RightToLeft = CType(resources.GetObject("grpStyles.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.grpStyles.Size = CType(resources.GetObject("grpStyles.Size"), System.Drawing.Size)
        Me.grpStyles.TabIndex = CType(resources.GetObject("grpStyles.TabIndex"), Integer)
        Me.grpStyles.TabStop = False
        Me.grpStyles.Text = resources.GetString("grpStyles.Text")
        Me.grpStyles.Visible = CType(resources.GetObject("grpStyles.Visible"), Boolean)
        '
        'lblSample
        '
        Me.lblSample.AccessibleDescription = resources.GetString("lblSample.AccessibleDescription")
        Me.lblSample.AccessibleName = resources.GetString("lblSample.AccessibleName")
        Me.lblSample.Anchor = CType(resources.GetObject("lblSample.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.lblSample.AutoSize = CType(resources.GetObject("lblSample.AutoSize"), Boolean)
        Me.lblSample.BackColor = System.Drawing.Color.White
        Me.lblSample.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSample.Dock = CType(resources.GetObject("lblSample.Dock"), System.Windows.Forms.DockStyle)
        Me.lblSample.Enabled = CType(resources.GetObject("lblSample.Enabled"), Boolean)
        Me.lblSample.Font = CType(resources.GetObject("lblSample.Font"), System.Drawing.Font)
        Me.lblSample.ForeColor = System.Drawing.Color.Black
        Me.lblSample.Image = CType(resources.GetObject("lblSample.Image"), System.Drawing.Image)
        Me.lblSample.ImageAlign = CType(resources.GetObject("lblSample.ImageAlign"), System.Drawing.ContentAlignment)
        Me.lblSample.ImageIndex = CType(resources.GetObject("lblSample.ImageIndex"), Integer)
        Me.lblSample.ImeMode = CType(resources.GetObject("lblSample.ImeMode"), System.Windows.Forms.ImeMode)
        Me.lblSample.Location = CType(resources.GetObject("lblSample.Location"), System.Drawing.Point)
        Me.lblSample.Name = "lblSample"
        Me.lblSample.RightToLeft = CType(resources.GetObject("lblSample.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.lblSample.Size = CType(resources.GetObject("lblSample.Size"), System.Drawing.Size)
        Me.lblSample.TabIndex = CType(resources.GetObject("lblSample.TabIndex"), Integer)
        Me.lblSample.Text = resources.GetString("lblSample.Text")
        Me.lblSample.TextAlign = CType(resources.GetObject("lblSample.TextAlign"), System.Drawing.ContentAlignment)
        Me.lblSample.Visible = CType(resources.GetObject("lblSample.Visible"), Boolean)
        '
        'btnStyle
        '
        Me.btnStyle.AccessibleDescription = resources.GetString("btnStyle.AccessibleDescription")
        Me.btnStyle.AccessibleName = resources.GetString("btnStyle.AccessibleName")
        Me.btnStyle.Anchor = CType(resources.GetObject("btnStyle.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.btnStyle.BackgroundImage = CType(resources.GetObject("btnStyle.BackgroundImage"), System.Drawing.Image)
        Me.btnStyle.Dock = CType(resources.GetObject("btnStyle.Dock"), System.Windows.Forms.DockStyle)
        Me.btnStyle.Enabled = CType(resources.GetObject("btnStyle.Enabled"), Boolean)
        Me.btnStyle.FlatStyle = CType(resources.GetObject("btnStyle.FlatStyle"), System.Windows.Forms.FlatStyle)
        Me.btnStyle.Font = CType(resources.GetObject("btnStyle.Font"), System.Drawing.Font)
        Me.btnStyle.Image = CType(resources.GetObject("btnStyle.Image"), System.Drawing.Image)
        Me.btnStyle.ImageAlign = CType(resources.GetObject("btnStyle.ImageAlign"), System.Drawing.ContentAlignment)
        Me.btnStyle.ImageIndex = CType(resources.GetObject("btnStyle.ImageIndex"), Integer)
        Me.btnStyle.ImeMode = CType(resources.GetObject("btnStyle.ImeMode"), System.Windows.Forms.ImeMode)
        Me.btnStyle.Location = CType(resources.GetObject("btnStyle.Location"), System.Drawing.Point)
        Me.btnStyle.Name = "btnStyle"
        Me.btnStyle.RightToLeft = CType(resources.GetObject("btnStyle.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.btnStyle.Size = CType(resources.GetObject("btnStyle.Size"), System.Drawing.Size)
        Me.btnStyle.TabIndex = CType(resources.GetObject("btnStyle.TabIndex"), Integer)
        Me.btnStyle.Text = resources.GetString("btnStyle.Text")
        Me.btnStyle.TextAlign = CType(resources.GetObject("btnStyle.TextAlign"), System.Drawing.ContentAlignment)
        Me.btnStyle.Visible = CType(resources.GetObject("btnStyle.Visible"), Boolean)
        '
        'cboItems
        '
        Me.cboItems.AccessibleDescription = resources.GetString("cboItems.AccessibleDescription")
        Me.cboItems.AccessibleName = resources.GetString("cboItems.AccessibleName")
        Me.cboItems.Anchor = CType(resources.GetObject("cboItems.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.cboItems.BackgroundImage = CType(resources.GetObject("cboItems.BackgroundImage"), System.Drawing.Image)
        Me.cboItems.Dock = CType(resources.GetObject("cboItems.Dock"), System.Windows.Forms.DockStyle)
        Me.cboItems.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboItems.Enabled = CType(resources.GetObject("cboItems.Enabled"), Boolean)
        Me.cboItems.Font = CType(resources.GetObject("cboItems.Font"), System.Drawing.Font)
        Me.cboItems.ImeMode = CType(resources.GetObject("cboItems.ImeMode"), System.Windows.Forms.ImeMode)
        Me.cboItems.IntegralHeight = CType(resources.GetObject("cboItems.IntegralHeight"), Boolean)
        Me.cboItems.ItemHeight = CType(resources.GetObject("cboItems.ItemHeight"), Integer)
        Me.cboItems.Location = CType(resources.GetObject("cboItems.Location"), System.Drawing.Point)
        Me.cboItems.MaxDropDownItems = CType(resources.GetObject("cboItems.MaxDropDownItems"), Integer)
        Me.cboItems.MaxLength = CType(resources.GetObject("cboItems.MaxLength"), Integer)
        Me.cboItems.Name = "cboItems"
        Me.cboItems.RightToLeft = CType(resources.GetObject("cboItems.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.cboItems.Size = CType(resources.GetObject("cboItems.Size"), System.Drawing.Size)
        Me.cboItems.TabIndex = CType(resources.GetObject("cboItems.TabIndex"), Integer)
        Me.cboItems.Text = resources.GetString("cboItems.Text")
        Me.cboItems.Visible = CType(resources.GetObject("cboItems.Visible"), Boolean)
        '
        'txtListTitle
        '
        Me.txtListTitle.AccessibleDescription = resources.GetString("txtListTitle.AccessibleDescription")
        Me.txtListTitle.AccessibleName = resources.GetString("txtListTitle.AccessibleName")
        Me.txtListTitle.Anchor = CType(resources.GetObject("txtListTitle.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.txtListTitle.AutoSize = CType(resources.GetObject("txtListTitle.AutoSize"), Boolean)
        Me.txtListTitle.BackColor = System.Drawing.Color.White
        Me.txtListTitle.BackgroundImage = CType(resources.GetObject("txtListTitle.BackgroundImage"), System.Drawing.Image)
        Me.txtListTitle.Dock = CType(resources.GetObject("txtListTitle.Dock"), System.Windows.Forms.DockStyle)
        Me.txtListTitle.Enabled = CType(resources.GetObject("txtListTitle.Enabled"), Boolean)
        Me.txtListTitle.Font = CType(resources.GetObject("txtListTitle.Font"), System.Drawing.Font)
        Me.txtListTitle.ForeColor = System.Drawing.Color.Black
        Me.txtListTitle.ImeMode = CType(resources.GetObject("txtListTitle.ImeMode"), System.Windows.Forms.ImeMode)
        Me.txtListTitle.Location = CType(resources.GetObject("txtListTitle.Location"), System.Drawing.Point)
        Me.txtListTitle.MaxLength = CType(resources.GetObject("txtListTitle.MaxLength"), Integer)
        Me.txtListTitle.Multiline = CType(resources.GetObject("txtListTitle.Multiline"), Boolean)
        Me.txtListTitle.Name = "txtListTitle"
        Me.txtListTitle.PasswordChar = CType(resources.GetObject("txtListTitle.PasswordChar"), Char)
        Me.txtListTitle.RightToLeft = CType(resources.GetObject("txtListTitle.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.txtListTitle.ScrollBars = CType(resources.GetObject("txtListTitle.ScrollBars"), System.Windows.Forms.ScrollBars)
        Me.txtListTitle.Size = CType(resources.GetObject("txtListTitle.Size"), System.Drawing.Size)
        Me.txtListTitle.TabIndex = CType(resources.GetObject("txtListTitle.TabIndex"), Integer)
        Me.txtListTitle.Text = resources.GetString("txtListTitle.Text")
        Me.txtListTitle.TextAlign = CType(resources.GetObject("txtListTitle.TextAlign"), System.Windows.Forms.HorizontalAlignment)
        Me.txtListTitle.Visible = CType(resources.GetObject("txtListTitle.Visible"), Boolean)
        Me.txtListTitle.WordWrap = CType(resources.GetObject("txtListTitle.WordWrap"), Boolean)
        '
        'label2
        '
        Me.label2.AccessibleDescription = resources.GetString("label2.AccessibleDescription")
        Me.label2.AccessibleName = resources.GetString("label2.AccessibleName")
        Me.label2.Anchor = CType(resources.GetObject("label2.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.label2.AutoSize = CType(resources.GetObject("label2.AutoSize"), Boolean)
        Me.label2.BackColor = System.Drawing.Color.Transparent
        Me.label2.Dock = CType(resources.GetObject("label2.Dock"), System.Windows.Forms.DockStyle)
        Me.label2.Enabled = CType(resources.GetObject("label2.Enabled"), Boolean)
        Me.label2.Font = CType(resources.GetObject("label2.Font"), System.Drawing.Font)
        Me.label2.ForeColor = System.Drawing.Color.Black
        Me.label2.Image = CType(resources.GetObject("label2.Image"), System.Drawing.Image)
        Me.label2.ImageAlign = CType(resources.GetObject("label2.ImageAlign"), System.Drawing.ContentAlignment)
        Me.label2.ImageIndex = CType(resources.GetObject("label2.ImageIndex"), Integer)
        Me.label2.ImeMode = CType(resources.GetObject("label2.ImeMode"), System.Windows.Forms.ImeMode)
        Me.label2.Location = CType(resources.GetObject("label2.Location"), System.Drawing.Point)
        Me.label2.Name = "label2"
        Me.label2.RightToLeft = CType(resources.GetObject("label2.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.label2.Size = CType(resources.GetObject("label2.Size"), System.Drawing.Size)
        Me.label2.TabIndex = CType(resources.GetObject("label2.TabIndex"), Integer)
        Me.label2.Text = resources.GetString("label2.Text")
        Me.label2.TextAlign = CType(resources.GetObject("label2.TextAlign"), System.Drawing.ContentAlignment)
        Me.label2.Visible = CType(resources.GetObject("label2.Visible"), Boolean)
        '
        'fntDialog
        '
        Me.fntDialog.ShowColor = True
        '
        'colDialog
        '
        Me.colDialog.AnyColor = True
        Me.colDialog.FullOpen = True
        '
        'StyleEditor
        '
        Me.AccessibleDescription = resources.GetString("$this.AccessibleDescription")
        Me.AccessibleName = resources.GetString("$this.AccessibleName")
        Me.AutoScaleBaseSize = CType(resources.GetObject("$this.AutoScaleBaseSize"), System.Drawing.Size)
        Me.AutoScroll = CType(resources.GetObject("$this.AutoScroll"), Boolean)
        Me.AutoScrollMargin = CType(resources.GetObject("$this.AutoScrollMargin"), System.Drawing.Size)
        Me.AutoScrollMinSize = CType(resources.GetObject("$this.AutoScrollMinSize"), System.Drawing.Size)
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = CType(resources.GetObject("$this.ClientSize"), System.Drawing.Size)
        Me.Controls.Add(Me.btnPreview)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.grpStyles)
        Me.Controls.Add(Me.txtListTitle)
        Me.Controls.Add(Me.label2)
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
        Me.Name = "StyleEditor"
        Me.RightToLeft = CType(resources.GetObject("$this.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.StartPosition = CType(resources.GetObject("$this.StartPosition"), System.Windows.Forms.FormStartPosition)
        Me.Text = resources.GetString("$this.Text")
        Me.grpStyles.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents btnPreview As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents grpStyles As System.Windows.Forms.GroupBox
    Friend WithEvents lblSample As System.Windows.Forms.Label
    Friend WithEvents btnStyle As System.Windows.Forms.Button
    Friend WithEvents cboItems As System.Windows.Forms.ComboBox
    Friend WithEvents txtListTitle As System.Windows.Forms.TextBox
    Friend WithEvents label2 As System.Windows.Forms.Label
    Friend WithEvents fntDialog As System.Windows.Forms.FontDialog
    Friend WithEvents colDialog As System.Windows.Forms.ColorDialog
End Class
