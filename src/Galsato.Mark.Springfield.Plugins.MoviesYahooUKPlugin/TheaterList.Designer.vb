Partial Class TheaterList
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

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lvwItems As System.Windows.Forms.ListView
    Friend WithEvents btnUncheckAll As System.Windows.Forms.Button
    Friend WithEvents btnCheckAll As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents colSync As System.Windows.Forms.ColumnHeader
    Friend WithEvents colTheaterName As System.Windows.Forms.ColumnHeader
    Friend WithEvents colTheaterCode As System.Windows.Forms.ColumnHeader

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(TheaterList))
        Me.Label1 = New System.Windows.Forms.Label
        Me.lvwItems = New System.Windows.Forms.ListView
        Me.colSync = New System.Windows.Forms.ColumnHeader
        Me.colTheaterCode = New System.Windows.Forms.ColumnHeader
        Me.colTheaterName = New System.Windows.Forms.ColumnHeader
        Me.btnUncheckAll = New System.Windows.Forms.Button
        Me.btnCheckAll = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnOK = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AccessibleDescription = resources.GetString("Label1.AccessibleDescription")
        Me.Label1.AccessibleName = resources.GetString("Label1.AccessibleName")
        Me.Label1.Anchor = CType(resources.GetObject("Label1.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = CType(resources.GetObject("Label1.AutoSize"), Boolean)
        Me.Label1.Dock = CType(resources.GetObject("Label1.Dock"), System.Windows.Forms.DockStyle)
        Me.Label1.Enabled = CType(resources.GetObject("Label1.Enabled"), Boolean)
        Me.Label1.Font = CType(resources.GetObject("Label1.Font"), System.Drawing.Font)
        Me.Label1.Image = CType(resources.GetObject("Label1.Image"), System.Drawing.Image)
        Me.Label1.ImageAlign = CType(resources.GetObject("Label1.ImageAlign"), System.Drawing.ContentAlignment)
        Me.Label1.ImageIndex = CType(resources.GetObject("Label1.ImageIndex"), Integer)
        Me.Label1.ImeMode = CType(resources.GetObject("Label1.ImeMode"), System.Windows.Forms.ImeMode)
        Me.Label1.Location = CType(resources.GetObject("Label1.Location"), System.Drawing.Point)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = CType(resources.GetObject("Label1.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.Label1.Size = CType(resources.GetObject("Label1.Size"), System.Drawing.Size)
        Me.Label1.TabIndex = CType(resources.GetObject("Label1.TabIndex"), Integer)
        Me.Label1.Text = resources.GetString("Label1.Text")
        Me.Label1.TextAlign = CType(resources.GetObject("Label1.TextAlign"), System.Drawing.ContentAlignment)
        Me.Label1.Visible = CType(resources.GetObject("Label1.Visible"), Boolean)
        '
        'lvwItems
        '
        Me.lvwItems.AccessibleDescription = resources.GetString("lvwItems.AccessibleDescription")
        Me.lvwItems.AccessibleName = resources.GetString("lvwItems.AccessibleName")
        Me.lvwItems.Alignment = CType(resources.GetObject("lvwItems.Alignment"), System.Windows.Forms.ListViewAlignment)
        Me.lvwItems.Anchor = CType(resources.GetObject("lvwItems.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.lvwItems.BackgroundImage = CType(resources.GetObject("lvwItems.BackgroundImage"), System.Drawing.Image)
        Me.lvwItems.CheckBoxes = True
        Me.lvwItems.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colSync, Me.colTheaterCode, Me.colTheaterName})
        Me.lvwItems.Dock = CType(resources.GetObject("lvwItems.Dock"), System.Windows.Forms.DockStyle)
        Me.lvwItems.Enabled = CType(resources.GetObject("lvwItems.Enabled"), Boolean)
        Me.lvwItems.Font = CType(resources.GetObject("lvwItems.Font"), System.Drawing.Font)
        Me.lvwItems.FullRowSelect = True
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
        'colSync
        '
        Me.colSync.Text = resources.GetString("colSync.Text")
        Me.colSync.TextAlign = CType(resources.GetObject("colSync.TextAlign"), System.Windows.Forms.HorizontalAlignment)
        Me.colSync.Width = CType(resources.GetObject("colSync.Width"), Integer)
        '
        'colTheaterCode
        '
        Me.colTheaterCode.Text = resources.GetString("colTheaterCode.Text")
        Me.colTheaterCode.TextAlign = CType(resources.GetObject("colTheaterCode.TextAlign"), System.Windows.Forms.HorizontalAlignment)
        Me.colTheaterCode.Width = CType(resources.GetObject("colTheaterCode.Width"), Integer)
        '
        'colTheaterName
        '
        Me.colTheaterName.Text = resources.GetString("colTheaterName.Text")
        Me.colTheaterName.TextAlign = CType(resources.GetObject("colTheaterName.TextAlign"), System.Windows.Forms.HorizontalAlignment)
        Me.colTheaterName.Width = CType(resources.GetObject("colTheaterName.Width"), Integer)
        '
        'btnUncheckAll
        '
        Me.btnUncheckAll.AccessibleDescription = resources.GetString("btnUncheckAll.AccessibleDescription")
        Me.btnUncheckAll.AccessibleName = resources.GetString("btnUncheckAll.AccessibleName")
        Me.btnUncheckAll.Anchor = CType(resources.GetObject("btnUncheckAll.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.btnUncheckAll.BackgroundImage = CType(resources.GetObject("btnUncheckAll.BackgroundImage"), System.Drawing.Image)
        Me.btnUncheckAll.Dock = CType(resources.GetObject("btnUncheckAll.Dock"), System.Windows.Forms.DockStyle)
        Me.btnUncheckAll.Enabled = CType(resources.GetObject("btnUncheckAll.Enabled"), Boolean)
        Me.btnUncheckAll.FlatStyle = CType(resources.GetObject("btnUncheckAll.FlatStyle"), System.Windows.Forms.FlatStyle)
        Me.btnUncheckAll.Font = CType(resources.GetObject("btnUncheckAll.Font"), System.Drawing.Font)
        Me.btnUncheckAll.Image = CType(resources.GetObject("btnUncheckAll.Image"), System.Drawing.Image)
        Me.btnUncheckAll.ImageAlign = CType(resources.GetObject("btnUncheckAll.ImageAlign"), System.Drawing.ContentAlignment)
        Me.btnUncheckAll.ImageIndex = CType(resources.GetObject("btnUncheckAll.ImageIndex"), Integer)
        Me.btnUncheckAll.ImeMode = CType(resources.GetObject("btnUncheckAll.ImeMode"), System.Windows.Forms.ImeMode)
        Me.btnUncheckAll.Location = CType(resources.GetObject("btnUncheckAll.Location"), System.Drawing.Point)
        Me.btnUncheckAll.Name = "btnUncheckAll"
        Me.btnUncheckAll.RightToLeft = CType(resources.GetObject("btnUncheckAll.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.btnUncheckAll.Size = CType(resources.GetObject("btnUncheckAll.Size"), System.Drawing.Size)
        Me.btnUncheckAll.TabIndex = CType(resources.GetObject("btnUncheckAll.TabIndex"), Integer)
        Me.btnUncheckAll.Text = resources.GetString("btnUncheckAll.Text")
        Me.btnUncheckAll.TextAlign = CType(resources.GetObject("btnUncheckAll.TextAlign"), System.Drawing.ContentAlignment)
        Me.btnUncheckAll.Visible = CType(resources.GetObject("btnUncheckAll.Visible"), Boolean)
        '
        'btnCheckAll
        '
        Me.btnCheckAll.AccessibleDescription = resources.GetString("btnCheckAll.AccessibleDescription")
        Me.btnCheckAll.AccessibleName = resources.GetString("btnCheckAll.AccessibleName")
        Me.btnCheckAll.Anchor = CType(resources.GetObject("btnCheckAll.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.btnCheckAll.BackgroundImage = CType(resources.GetObject("btnCheckAll.BackgroundImage"), System.Drawing.Image)
        Me.btnCheckAll.Dock = CType(resources.GetObject("btnCheckAll.Dock"), System.Windows.Forms.DockStyle)
        Me.btnCheckAll.Enabled = CType(resources.GetObject("btnCheckAll.Enabled"), Boolean)
        Me.btnCheckAll.FlatStyle = CType(resources.GetObject("btnCheckAll.FlatStyle"), System.Windows.Forms.FlatStyle)
        Me.btnCheckAll.Font = CType(resources.GetObject("btnCheckAll.Font"), System.Drawing.Font)
        Me.btnCheckAll.Image = CType(resources.GetObject("btnCheckAll.Image"), System.Drawing.Image)
        Me.btnCheckAll.ImageAlign = CType(resources.GetObject("btnCheckAll.ImageAlign"), System.Drawing.ContentAlignment)
        Me.btnCheckAll.ImageIndex = CType(resources.GetObject("btnCheckAll.ImageIndex"), Integer)
        Me.btnCheckAll.ImeMode = CType(resources.GetObject("btnCheckAll.ImeMode"), System.Windows.Forms.ImeMode)
        Me.btnCheckAll.Location = CType(resources.GetObject("btnCheckAll.Location"), System.Drawing.Point)
        Me.btnCheckAll.Name = "btnCheckAll"
        Me.btnCheckAll.RightToLeft = CType(resources.GetObject("btnCheckAll.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.btnCheckAll.Size = CType(resources.GetObject("btnCheckAll.Size"), System.Drawing.Size)
        Me.btnCheckAll.TabIndex = CType(resources.GetObject("btnCheckAll.TabIndex"), Integer)
        Me.btnCheckAll.Text = resources.GetString("btnCheckAll.Text")
        Me.btnCheckAll.TextAlign = CType(resources.GetObject("btnCheckAll.TextAlign"), System.Drawing.ContentAlignment)
        Me.btnCheckAll.Visible = CType(resources.GetObject("btnCheckAll.Visible"), Boolean)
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
        'TheaterList
        '
        Me.AccessibleDescription = resources.GetString("$this.AccessibleDescription")
        Me.AccessibleName = resources.GetString("$this.AccessibleName")
        Me.AutoScaleBaseSize = CType(resources.GetObject("$this.AutoScaleBaseSize"), System.Drawing.Size)
        Me.AutoScroll = CType(resources.GetObject("$this.AutoScroll"), Boolean)
        Me.AutoScrollMargin = CType(resources.GetObject("$this.AutoScrollMargin"), System.Drawing.Size)
        Me.AutoScrollMinSize = CType(resources.GetObject("$this.AutoScrollMinSize"), System.Drawing.Size)
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = CType(resources.GetObject("$this.ClientSize"), System.Drawing.Size)
        Me.Controls.Add(Me.btnUncheckAll)
        Me.Controls.Add(Me.btnCheckAll)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.lvwItems)
        Me.Controls.Add(Me.Label1)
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
        Me.Name = "TheaterList"
        Me.RightToLeft = CType(resources.GetObject("$this.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.ShowInTaskbar = False
        Me.StartPosition = CType(resources.GetObject("$this.StartPosition"), System.Windows.Forms.FormStartPosition)
        Me.Text = resources.GetString("$this.Text")
        Me.ResumeLayout(False)

    End Sub

End Class
