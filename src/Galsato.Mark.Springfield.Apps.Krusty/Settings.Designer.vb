Partial Class Settings
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Settings))
        Me.lvwPlugins = New System.Windows.Forms.ListView
        Me.colPlugin = New System.Windows.Forms.ColumnHeader
        Me.imlPlugins = New System.Windows.Forms.ImageList(Me.components)
        Me.pnlSettings = New System.Windows.Forms.Panel
        Me.pnlButtons = New System.Windows.Forms.Panel
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnOK = New System.Windows.Forms.Button
        Me.lblPluginInfo = New System.Windows.Forms.Label
        Me.pnlButtons.SuspendLayout()
        Me.SuspendLayout()
        '
        'lvwPlugins
        '
        Me.lvwPlugins.AccessibleDescription = resources.GetString("lvwPlugins.AccessibleDescription")
        Me.lvwPlugins.AccessibleName = resources.GetString("lvwPlugins.AccessibleName")
        Me.lvwPlugins.Alignment = CType(resources.GetObject("lvwPlugins.Alignment"), System.Windows.Forms.ListViewAlignment)
        Me.lvwPlugins.Anchor = CType(resources.GetObject("lvwPlugins.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.lvwPlugins.BackgroundImage = CType(resources.GetObject("lvwPlugins.BackgroundImage"), System.Drawing.Image)
        Me.lvwPlugins.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colPlugin})
        Me.lvwPlugins.Dock = CType(resources.GetObject("lvwPlugins.Dock"), System.Windows.Forms.DockStyle)
        Me.lvwPlugins.Enabled = CType(resources.GetObject("lvwPlugins.Enabled"), Boolean)
        Me.lvwPlugins.Font = CType(resources.GetObject("lvwPlugins.Font"), System.Drawing.Font)
        Me.lvwPlugins.FullRowSelect = True
        Me.lvwPlugins.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.lvwPlugins.HideSelection = False
        Me.lvwPlugins.ImeMode = CType(resources.GetObject("lvwPlugins.ImeMode"), System.Windows.Forms.ImeMode)
        Me.lvwPlugins.LabelWrap = CType(resources.GetObject("lvwPlugins.LabelWrap"), Boolean)
        Me.lvwPlugins.Location = CType(resources.GetObject("lvwPlugins.Location"), System.Drawing.Point)
        Me.lvwPlugins.MultiSelect = False
        Me.lvwPlugins.Name = "lvwPlugins"
        Me.lvwPlugins.RightToLeft = CType(resources.GetObject("lvwPlugins.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.lvwPlugins.Size = CType(resources.GetObject("lvwPlugins.Size"), System.Drawing.Size)
        Me.lvwPlugins.SmallImageList = Me.imlPlugins
        Me.lvwPlugins.TabIndex = CType(resources.GetObject("lvwPlugins.TabIndex"), Integer)
        Me.lvwPlugins.Text = resources.GetString("lvwPlugins.Text")
        Me.lvwPlugins.View = System.Windows.Forms.View.Details
        Me.lvwPlugins.Visible = CType(resources.GetObject("lvwPlugins.Visible"), Boolean)
        '
        'colPlugin
        '
        Me.colPlugin.Text = resources.GetString("colPlugin.Text")
        Me.colPlugin.TextAlign = CType(resources.GetObject("colPlugin.TextAlign"), System.Windows.Forms.HorizontalAlignment)
        Me.colPlugin.Width = CType(resources.GetObject("colPlugin.Width"), Integer)
        '
        'imlPlugins
        '
        Me.imlPlugins.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.imlPlugins.ImageSize = CType(resources.GetObject("imlPlugins.ImageSize"), System.Drawing.Size)
        Me.imlPlugins.TransparentColor = System.Drawing.Color.Transparent
        '
        'pnlSettings
        '
        Me.pnlSettings.AccessibleDescription = resources.GetString("pnlSettings.AccessibleDescription")
        Me.pnlSettings.AccessibleName = resources.GetString("pnlSettings.AccessibleName")
        Me.pnlSettings.Anchor = CType(resources.GetObject("pnlSettings.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.pnlSettings.AutoScroll = CType(resources.GetObject("pnlSettings.AutoScroll"), Boolean)
        Me.pnlSettings.AutoScrollMargin = CType(resources.GetObject("pnlSettings.AutoScrollMargin"), System.Drawing.Size)
        Me.pnlSettings.AutoScrollMinSize = CType(resources.GetObject("pnlSettings.AutoScrollMinSize"), System.Drawing.Size)
        Me.pnlSettings.BackgroundImage = CType(resources.GetObject("pnlSettings.BackgroundImage"), System.Drawing.Image)
        Me.pnlSettings.Dock = CType(resources.GetObject("pnlSettings.Dock"), System.Windows.Forms.DockStyle)
        Me.pnlSettings.Enabled = CType(resources.GetObject("pnlSettings.Enabled"), Boolean)
        Me.pnlSettings.Font = CType(resources.GetObject("pnlSettings.Font"), System.Drawing.Font)
        Me.pnlSettings.ImeMode = CType(resources.GetObject("pnlSettings.ImeMode"), System.Windows.Forms.ImeMode)
        Me.pnlSettings.Location = CType(resources.GetObject("pnlSettings.Location"), System.Drawing.Point)
        Me.pnlSettings.Name = "pnlSettings"
        Me.pnlSettings.RightToLeft = CType(resources.GetObject("pnlSettings.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.pnlSettings.Size = CType(resources.GetObject("pnlSettings.Size"), System.Drawing.Size)
        Me.pnlSettings.TabIndex = CType(resources.GetObject("pnlSettings.TabIndex"), Integer)
        Me.pnlSettings.Text = resources.GetString("pnlSettings.Text")
        Me.pnlSettings.Visible = CType(resources.GetObject("pnlSettings.Visible"), Boolean)
        '
        'pnlButtons
        '
        Me.pnlButtons.AccessibleDescription = resources.GetString("pnlButtons.AccessibleDescription")
        Me.pnlButtons.AccessibleName = resources.GetString("pnlButtons.AccessibleName")
        Me.pnlButtons.Anchor = CType(resources.GetObject("pnlButtons.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.pnlButtons.AutoScroll = CType(resources.GetObject("pnlButtons.AutoScroll"), Boolean)
        Me.pnlButtons.AutoScrollMargin = CType(resources.GetObject("pnlButtons.AutoScrollMargin"), System.Drawing.Size)
        Me.pnlButtons.AutoScrollMinSize = CType(resources.GetObject("pnlButtons.AutoScrollMinSize"), System.Drawing.Size)
        Me.pnlButtons.BackgroundImage = CType(resources.GetObject("pnlButtons.BackgroundImage"), System.Drawing.Image)
        Me.pnlButtons.Controls.Add(Me.btnCancel)
        Me.pnlButtons.Controls.Add(Me.btnOK)
        Me.pnlButtons.Dock = CType(resources.GetObject("pnlButtons.Dock"), System.Windows.Forms.DockStyle)
        Me.pnlButtons.Enabled = CType(resources.GetObject("pnlButtons.Enabled"), Boolean)
        Me.pnlButtons.Font = CType(resources.GetObject("pnlButtons.Font"), System.Drawing.Font)
        Me.pnlButtons.ImeMode = CType(resources.GetObject("pnlButtons.ImeMode"), System.Windows.Forms.ImeMode)
        Me.pnlButtons.Location = CType(resources.GetObject("pnlButtons.Location"), System.Drawing.Point)
        Me.pnlButtons.Name = "pnlButtons"
        Me.pnlButtons.RightToLeft = CType(resources.GetObject("pnlButtons.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.pnlButtons.Size = CType(resources.GetObject("pnlButtons.Size"), System.Drawing.Size)
        Me.pnlButtons.TabIndex = CType(resources.GetObject("pnlButtons.TabIndex"), Integer)
        Me.pnlButtons.Text = resources.GetString("pnlButtons.Text")
        Me.pnlButtons.Visible = CType(resources.GetObject("pnlButtons.Visible"), Boolean)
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
        'lblPluginInfo
        '
        Me.lblPluginInfo.AccessibleDescription = resources.GetString("lblPluginInfo.AccessibleDescription")
        Me.lblPluginInfo.AccessibleName = resources.GetString("lblPluginInfo.AccessibleName")
        Me.lblPluginInfo.Anchor = CType(resources.GetObject("lblPluginInfo.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.lblPluginInfo.AutoSize = CType(resources.GetObject("lblPluginInfo.AutoSize"), Boolean)
        Me.lblPluginInfo.BackColor = System.Drawing.Color.Black
        Me.lblPluginInfo.Dock = CType(resources.GetObject("lblPluginInfo.Dock"), System.Windows.Forms.DockStyle)
        Me.lblPluginInfo.Enabled = CType(resources.GetObject("lblPluginInfo.Enabled"), Boolean)
        Me.lblPluginInfo.Font = CType(resources.GetObject("lblPluginInfo.Font"), System.Drawing.Font)
        Me.lblPluginInfo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lblPluginInfo.Image = CType(resources.GetObject("lblPluginInfo.Image"), System.Drawing.Image)
        Me.lblPluginInfo.ImageAlign = CType(resources.GetObject("lblPluginInfo.ImageAlign"), System.Drawing.ContentAlignment)
        Me.lblPluginInfo.ImageIndex = CType(resources.GetObject("lblPluginInfo.ImageIndex"), Integer)
        Me.lblPluginInfo.ImeMode = CType(resources.GetObject("lblPluginInfo.ImeMode"), System.Windows.Forms.ImeMode)
        Me.lblPluginInfo.Location = CType(resources.GetObject("lblPluginInfo.Location"), System.Drawing.Point)
        Me.lblPluginInfo.Name = "lblPluginInfo"
        Me.lblPluginInfo.RightToLeft = CType(resources.GetObject("lblPluginInfo.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.lblPluginInfo.Size = CType(resources.GetObject("lblPluginInfo.Size"), System.Drawing.Size)
        Me.lblPluginInfo.TabIndex = CType(resources.GetObject("lblPluginInfo.TabIndex"), Integer)
        Me.lblPluginInfo.Text = resources.GetString("lblPluginInfo.Text")
        Me.lblPluginInfo.TextAlign = CType(resources.GetObject("lblPluginInfo.TextAlign"), System.Drawing.ContentAlignment)
        Me.lblPluginInfo.Visible = CType(resources.GetObject("lblPluginInfo.Visible"), Boolean)
        '
        'Settings
        '
        Me.AccessibleDescription = resources.GetString("$this.AccessibleDescription")
        Me.AccessibleName = resources.GetString("$this.AccessibleName")
        Me.AutoScaleBaseSize = CType(resources.GetObject("$this.AutoScaleBaseSize"), System.Drawing.Size)
        Me.AutoScroll = CType(resources.GetObject("$this.AutoScroll"), Boolean)
        Me.AutoScrollMargin = CType(resources.GetObject("$this.AutoScrollMargin"), System.Drawing.Size)
        Me.AutoScrollMinSize = CType(resources.GetObject("$this.AutoScrollMinSize"), System.Drawing.Size)
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = CType(resources.GetObject("$this.ClientSize"), System.Drawing.Size)
        Me.Controls.Add(Me.pnlSettings)
        Me.Controls.Add(Me.lblPluginInfo)
        Me.Controls.Add(Me.pnlButtons)
        Me.Controls.Add(Me.lvwPlugins)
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
        Me.Name = "Settings"
        Me.RightToLeft = CType(resources.GetObject("$this.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.ShowInTaskbar = False
        Me.StartPosition = CType(resources.GetObject("$this.StartPosition"), System.Windows.Forms.FormStartPosition)
        Me.Text = resources.GetString("$this.Text")
        Me.pnlButtons.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lvwPlugins As System.Windows.Forms.ListView
    Friend WithEvents colPlugin As System.Windows.Forms.ColumnHeader
    Friend WithEvents pnlSettings As System.Windows.Forms.Panel
    Friend WithEvents imlPlugins As System.Windows.Forms.ImageList
    Friend WithEvents pnlButtons As System.Windows.Forms.Panel
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents lblPluginInfo As System.Windows.Forms.Label
End Class
