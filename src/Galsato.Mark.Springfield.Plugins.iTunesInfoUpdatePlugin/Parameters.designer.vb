Partial Class Parameters
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Parameters))
        Me.grpValuesToUpdate = New System.Windows.Forms.GroupBox
        Me.chkLastPlayed = New System.Windows.Forms.CheckBox
        Me.chkRating = New System.Windows.Forms.CheckBox
        Me.chkPlaycount = New System.Windows.Forms.CheckBox
        Me.label1 = New System.Windows.Forms.Label
        Me.grpPlaylist = New System.Windows.Forms.GroupBox
        Me.label3 = New System.Windows.Forms.Label
        Me.cboPlaylist = New System.Windows.Forms.ComboBox
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnOK = New System.Windows.Forms.Button
        Me.label2 = New System.Windows.Forms.Label
        Me.grpValuesToUpdate.SuspendLayout()
        Me.grpPlaylist.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpValuesToUpdate
        '
        Me.grpValuesToUpdate.AccessibleDescription = resources.GetString("grpValuesToUpdate.AccessibleDescription")
        Me.grpValuesToUpdate.AccessibleName = resources.GetString("grpValuesToUpdate.AccessibleName")
        Me.grpValuesToUpdate.Anchor = CType(resources.GetObject("grpValuesToUpdate.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.grpValuesToUpdate.BackgroundImage = CType(resources.GetObject("grpValuesToUpdate.BackgroundImage"), System.Drawing.Image)
        Me.grpValuesToUpdate.Controls.Add(Me.chkLastPlayed)
        Me.grpValuesToUpdate.Controls.Add(Me.chkRating)
        Me.grpValuesToUpdate.Controls.Add(Me.chkPlaycount)
        Me.grpValuesToUpdate.Controls.Add(Me.label1)
        Me.grpValuesToUpdate.Dock = CType(resources.GetObject("grpValuesToUpdate.Dock"), System.Windows.Forms.DockStyle)
        Me.grpValuesToUpdate.Enabled = CType(resources.GetObject("grpValuesToUpdate.Enabled"), Boolean)
        Me.grpValuesToUpdate.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.grpValuesToUpdate.Font = CType(resources.GetObject("grpValuesToUpdate.Font"), System.Drawing.Font)
        Me.grpValuesToUpdate.ImeMode = CType(resources.GetObject("grpValuesToUpdate.ImeMode"), System.Windows.Forms.ImeMode)
        Me.grpValuesToUpdate.Location = CType(resources.GetObject("grpValuesToUpdate.Location"), System.Drawing.Point)
        Me.grpValuesToUpdate.Name = "grpValuesToUpdate"
        Me.grpValuesToUpdate.RightToLeft = CType(resources.GetObject("grpValuesToUpdate.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.grpValuesToUpdate.Size = CType(resources.GetObject("grpValuesToUpdate.Size"), System.Drawing.Size)
        Me.grpValuesToUpdate.TabIndex = CType(resources.GetObject("grpValuesToUpdate.TabIndex"), Integer)
        Me.grpValuesToUpdate.TabStop = False
        Me.grpValuesToUpdate.Text = resources.GetString("grpValuesToUpdate.Text")
        Me.grpValuesToUpdate.Visible = CType(resources.GetObject("grpValuesToUpdate.Visible"), Boolean)
        '
        'chkLastPlayed
        '
        Me.chkLastPlayed.AccessibleDescription = resources.GetString("chkLastPlayed.AccessibleDescription")
        Me.chkLastPlayed.AccessibleName = resources.GetString("chkLastPlayed.AccessibleName")
        Me.chkLastPlayed.Anchor = CType(resources.GetObject("chkLastPlayed.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.chkLastPlayed.Appearance = CType(resources.GetObject("chkLastPlayed.Appearance"), System.Windows.Forms.Appearance)
        Me.chkLastPlayed.BackgroundImage = CType(resources.GetObject("chkLastPlayed.BackgroundImage"), System.Drawing.Image)
        Me.chkLastPlayed.CheckAlign = CType(resources.GetObject("chkLastPlayed.CheckAlign"), System.Drawing.ContentAlignment)
        Me.chkLastPlayed.Dock = CType(resources.GetObject("chkLastPlayed.Dock"), System.Windows.Forms.DockStyle)
        Me.chkLastPlayed.Enabled = CType(resources.GetObject("chkLastPlayed.Enabled"), Boolean)
        Me.chkLastPlayed.FlatStyle = CType(resources.GetObject("chkLastPlayed.FlatStyle"), System.Windows.Forms.FlatStyle)
        Me.chkLastPlayed.Font = CType(resources.GetObject("chkLastPlayed.Font"), System.Drawing.Font)
        Me.chkLastPlayed.Image = CType(resources.GetObject("chkLastPlayed.Image"), System.Drawing.Image)
        Me.chkLastPlayed.ImageAlign = CType(resources.GetObject("chkLastPlayed.ImageAlign"), System.Drawing.ContentAlignment)
        Me.chkLastPlayed.ImageIndex = CType(resources.GetObject("chkLastPlayed.ImageIndex"), Integer)
        Me.chkLastPlayed.ImeMode = CType(resources.GetObject("chkLastPlayed.ImeMode"), System.Windows.Forms.ImeMode)
        Me.chkLastPlayed.Location = CType(resources.GetObject("chkLastPlayed.Location"), System.Drawing.Point)
        Me.chkLastPlayed.Name = "chkLastPlayed"
        Me.chkLastPlayed.RightToLeft = CType(resources.GetObject("chkLastPlayed.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.chkLastPlayed.Size = CType(resources.GetObject("chkLastPlayed.Size"), System.Drawing.Size)
        Me.chkLastPlayed.TabIndex = CType(resources.GetObject("chkLastPlayed.TabIndex"), Integer)
        Me.chkLastPlayed.Text = resources.GetString("chkLastPlayed.Text")
        Me.chkLastPlayed.TextAlign = CType(resources.GetObject("chkLastPlayed.TextAlign"), System.Drawing.ContentAlignment)
        Me.chkLastPlayed.Visible = CType(resources.GetObject("chkLastPlayed.Visible"), Boolean)
        '
        'chkRating
        '
        Me.chkRating.AccessibleDescription = resources.GetString("chkRating.AccessibleDescription")
        Me.chkRating.AccessibleName = resources.GetString("chkRating.AccessibleName")
        Me.chkRating.Anchor = CType(resources.GetObject("chkRating.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.chkRating.Appearance = CType(resources.GetObject("chkRating.Appearance"), System.Windows.Forms.Appearance)
        Me.chkRating.BackgroundImage = CType(resources.GetObject("chkRating.BackgroundImage"), System.Drawing.Image)
        Me.chkRating.CheckAlign = CType(resources.GetObject("chkRating.CheckAlign"), System.Drawing.ContentAlignment)
        Me.chkRating.Dock = CType(resources.GetObject("chkRating.Dock"), System.Windows.Forms.DockStyle)
        Me.chkRating.Enabled = CType(resources.GetObject("chkRating.Enabled"), Boolean)
        Me.chkRating.FlatStyle = CType(resources.GetObject("chkRating.FlatStyle"), System.Windows.Forms.FlatStyle)
        Me.chkRating.Font = CType(resources.GetObject("chkRating.Font"), System.Drawing.Font)
        Me.chkRating.Image = CType(resources.GetObject("chkRating.Image"), System.Drawing.Image)
        Me.chkRating.ImageAlign = CType(resources.GetObject("chkRating.ImageAlign"), System.Drawing.ContentAlignment)
        Me.chkRating.ImageIndex = CType(resources.GetObject("chkRating.ImageIndex"), Integer)
        Me.chkRating.ImeMode = CType(resources.GetObject("chkRating.ImeMode"), System.Windows.Forms.ImeMode)
        Me.chkRating.Location = CType(resources.GetObject("chkRating.Location"), System.Drawing.Point)
        Me.chkRating.Name = "chkRating"
        Me.chkRating.RightToLeft = CType(resources.GetObject("chkRating.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.chkRating.Size = CType(resources.GetObject("chkRating.Size"), System.Drawing.Size)
        Me.chkRating.TabIndex = CType(resources.GetObject("chkRating.TabIndex"), Integer)
        Me.chkRating.Text = resources.GetString("chkRating.Text")
        Me.chkRating.TextAlign = CType(resources.GetObject("chkRating.TextAlign"), System.Drawing.ContentAlignment)
        Me.chkRating.Visible = CType(resources.GetObject("chkRating.Visible"), Boolean)
        '
        'chkPlaycount
        '
        Me.chkPlaycount.AccessibleDescription = resources.GetString("chkPlaycount.AccessibleDescription")
        Me.chkPlaycount.AccessibleName = resources.GetString("chkPlaycount.AccessibleName")
        Me.chkPlaycount.Anchor = CType(resources.GetObject("chkPlaycount.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.chkPlaycount.Appearance = CType(resources.GetObject("chkPlaycount.Appearance"), System.Windows.Forms.Appearance)
        Me.chkPlaycount.BackgroundImage = CType(resources.GetObject("chkPlaycount.BackgroundImage"), System.Drawing.Image)
        Me.chkPlaycount.CheckAlign = CType(resources.GetObject("chkPlaycount.CheckAlign"), System.Drawing.ContentAlignment)
        Me.chkPlaycount.Dock = CType(resources.GetObject("chkPlaycount.Dock"), System.Windows.Forms.DockStyle)
        Me.chkPlaycount.Enabled = CType(resources.GetObject("chkPlaycount.Enabled"), Boolean)
        Me.chkPlaycount.FlatStyle = CType(resources.GetObject("chkPlaycount.FlatStyle"), System.Windows.Forms.FlatStyle)
        Me.chkPlaycount.Font = CType(resources.GetObject("chkPlaycount.Font"), System.Drawing.Font)
        Me.chkPlaycount.Image = CType(resources.GetObject("chkPlaycount.Image"), System.Drawing.Image)
        Me.chkPlaycount.ImageAlign = CType(resources.GetObject("chkPlaycount.ImageAlign"), System.Drawing.ContentAlignment)
        Me.chkPlaycount.ImageIndex = CType(resources.GetObject("chkPlaycount.ImageIndex"), Integer)
        Me.chkPlaycount.ImeMode = CType(resources.GetObject("chkPlaycount.ImeMode"), System.Windows.Forms.ImeMode)
        Me.chkPlaycount.Location = CType(resources.GetObject("chkPlaycount.Location"), System.Drawing.Point)
        Me.chkPlaycount.Name = "chkPlaycount"
        Me.chkPlaycount.RightToLeft = CType(resources.GetObject("chkPlaycount.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.chkPlaycount.Size = CType(resources.GetObject("chkPlaycount.Size"), System.Drawing.Size)
        Me.chkPlaycount.TabIndex = CType(resources.GetObject("chkPlaycount.TabIndex"), Integer)
        Me.chkPlaycount.Text = resources.GetString("chkPlaycount.Text")
        Me.chkPlaycount.TextAlign = CType(resources.GetObject("chkPlaycount.TextAlign"), System.Drawing.ContentAlignment)
        Me.chkPlaycount.Visible = CType(resources.GetObject("chkPlaycount.Visible"), Boolean)
        '
        'label1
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
        'grpPlaylist
        '
        Me.grpPlaylist.AccessibleDescription = resources.GetString("grpPlaylist.AccessibleDescription")
        Me.grpPlaylist.AccessibleName = resources.GetString("grpPlaylist.AccessibleName")
        Me.grpPlaylist.Anchor = CType(resources.GetObject("grpPlaylist.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.grpPlaylist.BackgroundImage = CType(resources.GetObject("grpPlaylist.BackgroundImage"), System.Drawing.Image)
        Me.grpPlaylist.Controls.Add(Me.label3)
        Me.grpPlaylist.Controls.Add(Me.cboPlaylist)
        Me.grpPlaylist.Dock = CType(resources.GetObject("grpPlaylist.Dock"), System.Windows.Forms.DockStyle)
        Me.grpPlaylist.Enabled = CType(resources.GetObject("grpPlaylist.Enabled"), Boolean)
        Me.grpPlaylist.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.grpPlaylist.Font = CType(resources.GetObject("grpPlaylist.Font"), System.Drawing.Font)
        Me.grpPlaylist.ImeMode = CType(resources.GetObject("grpPlaylist.ImeMode"), System.Windows.Forms.ImeMode)
        Me.grpPlaylist.Location = CType(resources.GetObject("grpPlaylist.Location"), System.Drawing.Point)
        Me.grpPlaylist.Name = "grpPlaylist"
        Me.grpPlaylist.RightToLeft = CType(resources.GetObject("grpPlaylist.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.grpPlaylist.Size = CType(resources.GetObject("grpPlaylist.Size"), System.Drawing.Size)
        Me.grpPlaylist.TabIndex = CType(resources.GetObject("grpPlaylist.TabIndex"), Integer)
        Me.grpPlaylist.TabStop = False
        Me.grpPlaylist.Text = resources.GetString("grpPlaylist.Text")
        Me.grpPlaylist.Visible = CType(resources.GetObject("grpPlaylist.Visible"), Boolean)
        '
        'label3
        '
        Me.label3.AccessibleDescription = resources.GetString("label3.AccessibleDescription")
        Me.label3.AccessibleName = resources.GetString("label3.AccessibleName")
        Me.label3.Anchor = CType(resources.GetObject("label3.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.label3.AutoSize = CType(resources.GetObject("label3.AutoSize"), Boolean)
        Me.label3.Dock = CType(resources.GetObject("label3.Dock"), System.Windows.Forms.DockStyle)
        Me.label3.Enabled = CType(resources.GetObject("label3.Enabled"), Boolean)
        Me.label3.Font = CType(resources.GetObject("label3.Font"), System.Drawing.Font)
        Me.label3.Image = CType(resources.GetObject("label3.Image"), System.Drawing.Image)
        Me.label3.ImageAlign = CType(resources.GetObject("label3.ImageAlign"), System.Drawing.ContentAlignment)
        Me.label3.ImageIndex = CType(resources.GetObject("label3.ImageIndex"), Integer)
        Me.label3.ImeMode = CType(resources.GetObject("label3.ImeMode"), System.Windows.Forms.ImeMode)
        Me.label3.Location = CType(resources.GetObject("label3.Location"), System.Drawing.Point)
        Me.label3.Name = "label3"
        Me.label3.RightToLeft = CType(resources.GetObject("label3.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.label3.Size = CType(resources.GetObject("label3.Size"), System.Drawing.Size)
        Me.label3.TabIndex = CType(resources.GetObject("label3.TabIndex"), Integer)
        Me.label3.Text = resources.GetString("label3.Text")
        Me.label3.TextAlign = CType(resources.GetObject("label3.TextAlign"), System.Drawing.ContentAlignment)
        Me.label3.Visible = CType(resources.GetObject("label3.Visible"), Boolean)
        '
        'cboPlaylist
        '
        Me.cboPlaylist.AccessibleDescription = resources.GetString("cboPlaylist.AccessibleDescription")
        Me.cboPlaylist.AccessibleName = resources.GetString("cboPlaylist.AccessibleName")
        Me.cboPlaylist.Anchor = CType(resources.GetObject("cboPlaylist.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.cboPlaylist.BackgroundImage = CType(resources.GetObject("cboPlaylist.BackgroundImage"), System.Drawing.Image)
        Me.cboPlaylist.Dock = CType(resources.GetObject("cboPlaylist.Dock"), System.Windows.Forms.DockStyle)
        Me.cboPlaylist.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPlaylist.Enabled = CType(resources.GetObject("cboPlaylist.Enabled"), Boolean)
        Me.cboPlaylist.Font = CType(resources.GetObject("cboPlaylist.Font"), System.Drawing.Font)
        Me.cboPlaylist.ImeMode = CType(resources.GetObject("cboPlaylist.ImeMode"), System.Windows.Forms.ImeMode)
        Me.cboPlaylist.IntegralHeight = CType(resources.GetObject("cboPlaylist.IntegralHeight"), Boolean)
        Me.cboPlaylist.ItemHeight = CType(resources.GetObject("cboPlaylist.ItemHeight"), Integer)
        Me.cboPlaylist.Location = CType(resources.GetObject("cboPlaylist.Location"), System.Drawing.Point)
        Me.cboPlaylist.MaxDropDownItems = CType(resources.GetObject("cboPlaylist.MaxDropDownItems"), Integer)
        Me.cboPlaylist.MaxLength = CType(resources.GetObject("cboPlaylist.MaxLength"), Integer)
        Me.cboPlaylist.Name = "cboPlaylist"
        Me.cboPlaylist.RightToLeft = CType(resources.GetObject("cboPlaylist.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.cboPlaylist.Size = CType(resources.GetObject("cboPlaylist.Size"), System.Drawing.Size)
        Me.cboPlaylist.TabIndex = CType(resources.GetObject("cboPlaylist.TabIndex"), Integer)
        Me.cboPlaylist.Text = resources.GetString("cboPlaylist.Text")
        Me.cboPlaylist.Visible = CType(resources.GetObject("cboPlaylist.Visible"), Boolean)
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
        'Parameters
        '
        Me.AccessibleDescription = resources.GetString("$this.AccessibleDescription")
        Me.AccessibleName = resources.GetString("$this.AccessibleName")
        Me.AutoScaleBaseSize = CType(resources.GetObject("$this.AutoScaleBaseSize"), System.Drawing.Size)
        Me.AutoScroll = CType(resources.GetObject("$this.AutoScroll"), Boolean)
        Me.AutoScrollMargin = CType(resources.GetObject("$this.AutoScrollMargin"), System.Drawing.Size)
        Me.AutoScrollMinSize = CType(resources.GetObject("$this.AutoScrollMinSize"), System.Drawing.Size)
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = CType(resources.GetObject("$this.ClientSize"), System.Drawing.Size)
        Me.Controls.Add(Me.grpValuesToUpdate)
        Me.Controls.Add(Me.grpPlaylist)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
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
        Me.Name = "Parameters"
        Me.RightToLeft = CType(resources.GetObject("$this.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.StartPosition = CType(resources.GetObject("$this.StartPosition"), System.Windows.Forms.FormStartPosition)
        Me.Text = resources.GetString("$this.Text")
        Me.grpValuesToUpdate.ResumeLayout(False)
        Me.grpPlaylist.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grpValuesToUpdate As System.Windows.Forms.GroupBox
    Friend WithEvents chkLastPlayed As System.Windows.Forms.CheckBox
    Friend WithEvents chkRating As System.Windows.Forms.CheckBox
    Friend WithEvents chkPlaycount As System.Windows.Forms.CheckBox
    Friend WithEvents label1 As System.Windows.Forms.Label
    Friend WithEvents grpPlaylist As System.Windows.Forms.GroupBox
    Friend WithEvents label3 As System.Windows.Forms.Label
    Friend WithEvents cboPlaylist As System.Windows.Forms.ComboBox
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents label2 As System.Windows.Forms.Label
End Class
