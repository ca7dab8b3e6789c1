<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Edit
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
    Friend WithEvents chkSubFolders As System.Windows.Forms.CheckBox
    Friend WithEvents txtPath As System.Windows.Forms.TextBox
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents label1 As System.Windows.Forms.Label
    Friend WithEvents lblURL As System.Windows.Forms.Label
    Friend WithEvents btnAdvanced As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Edit))
        Me.chkSubFolders = New System.Windows.Forms.CheckBox()
        Me.txtPath = New System.Windows.Forms.TextBox()
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.label1 = New System.Windows.Forms.Label()
        Me.lblURL = New System.Windows.Forms.Label()
        Me.btnAdvanced = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'chkSubFolders
        '
        Me.chkSubFolders.AccessibleDescription = resources.GetString("chkSubFolders.AccessibleDescription")
        Me.chkSubFolders.AccessibleName = resources.GetString("chkSubFolders.AccessibleName")
        Me.chkSubFolders.Anchor = CType(resources.GetObject("chkSubFolders.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.chkSubFolders.Appearance = CType(resources.GetObject("chkSubFolders.Appearance"), System.Windows.Forms.Appearance)
        Me.chkSubFolders.BackgroundImage = CType(resources.GetObject("chkSubFolders.BackgroundImage"), System.Drawing.Image)
        Me.chkSubFolders.CheckAlign = CType(resources.GetObject("chkSubFolders.CheckAlign"), System.Drawing.ContentAlignment)
        Me.chkSubFolders.Dock = CType(resources.GetObject("chkSubFolders.Dock"), System.Windows.Forms.DockStyle)
        Me.chkSubFolders.Enabled = CType(resources.GetObject("chkSubFolders.Enabled"), Boolean)
        Me.chkSubFolders.FlatStyle = CType(resources.GetObject("chkSubFolders.FlatStyle"), System.Windows.Forms.FlatStyle)
        Me.chkSubFolders.Font = CType(resources.GetObject("chkSubFolders.Font"), System.Drawing.Font)
        Me.chkSubFolders.Image = CType(resources.GetObject("chkSubFolders.Image"), System.Drawing.Image)
        Me.chkSubFolders.ImageAlign = CType(resources.GetObject("chkSubFolders.ImageAlign"), System.Drawing.ContentAlignment)
        Me.chkSubFolders.ImageIndex = CType(resources.GetObject("chkSubFolders.ImageIndex"), Integer)
        Me.chkSubFolders.ImeMode = CType(resources.GetObject("chkSubFolders.ImeMode"), System.Windows.Forms.ImeMode)
        Me.chkSubFolders.Location = CType(resources.GetObject("chkSubFolders.Location"), System.Drawing.Point)
        Me.chkSubFolders.Name = "chkSubFolders"
        Me.chkSubFolders.RightToLeft = CType(resources.GetObject("chkSubFolders.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.chkSubFolders.Size = CType(resources.GetObject("chkSubFolders.Size"), System.Drawing.Size)
        Me.chkSubFolders.TabIndex = CType(resources.GetObject("chkSubFolders.TabIndex"), Integer)
        Me.chkSubFolders.Text = resources.GetString("chkSubFolders.Text")
        Me.chkSubFolders.TextAlign = CType(resources.GetObject("chkSubFolders.TextAlign"), System.Drawing.ContentAlignment)
        Me.chkSubFolders.Visible = CType(resources.GetObject("chkSubFolders.Visible"), Boolean)
        '
        'txtPath
        '
        Me.txtPath.AccessibleDescription = resources.GetString("txtPath.AccessibleDescription")
        Me.txtPath.AccessibleName = resources.GetString("txtPath.AccessibleName")
        Me.txtPath.Anchor = CType(resources.GetObject("txtPath.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.txtPath.AutoSize = CType(resources.GetObject("txtPath.AutoSize"), Boolean)
        Me.txtPath.BackgroundImage = CType(resources.GetObject("txtPath.BackgroundImage"), System.Drawing.Image)
        Me.txtPath.Dock = CType(resources.GetObject("txtPath.Dock"), System.Windows.Forms.DockStyle)
        Me.txtPath.Enabled = CType(resources.GetObject("txtPath.Enabled"), Boolean)
        Me.txtPath.Font = CType(resources.GetObject("txtPath.Font"), System.Drawing.Font)
        Me.txtPath.ImeMode = CType(resources.GetObject("txtPath.ImeMode"), System.Windows.Forms.ImeMode)
        Me.txtPath.Location = CType(resources.GetObject("txtPath.Location"), System.Drawing.Point)
        Me.txtPath.MaxLength = CType(resources.GetObject("txtPath.MaxLength"), Integer)
        Me.txtPath.Multiline = CType(resources.GetObject("txtPath.Multiline"), Boolean)
        Me.txtPath.Name = "txtPath"
        Me.txtPath.PasswordChar = CType(resources.GetObject("txtPath.PasswordChar"), Char)
        Me.txtPath.ReadOnly = True
        Me.txtPath.RightToLeft = CType(resources.GetObject("txtPath.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.txtPath.ScrollBars = CType(resources.GetObject("txtPath.ScrollBars"), System.Windows.Forms.ScrollBars)
        Me.txtPath.Size = CType(resources.GetObject("txtPath.Size"), System.Drawing.Size)
        Me.txtPath.TabIndex = CType(resources.GetObject("txtPath.TabIndex"), Integer)
        Me.txtPath.Text = resources.GetString("txtPath.Text")
        Me.txtPath.TextAlign = CType(resources.GetObject("txtPath.TextAlign"), System.Windows.Forms.HorizontalAlignment)
        Me.txtPath.Visible = CType(resources.GetObject("txtPath.Visible"), Boolean)
        Me.txtPath.WordWrap = CType(resources.GetObject("txtPath.WordWrap"), Boolean)
        '
        'txtName
        '
        Me.txtName.AccessibleDescription = resources.GetString("txtName.AccessibleDescription")
        Me.txtName.AccessibleName = resources.GetString("txtName.AccessibleName")
        Me.txtName.Anchor = CType(resources.GetObject("txtName.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.txtName.AutoSize = CType(resources.GetObject("txtName.AutoSize"), Boolean)
        Me.txtName.BackgroundImage = CType(resources.GetObject("txtName.BackgroundImage"), System.Drawing.Image)
        Me.txtName.Dock = CType(resources.GetObject("txtName.Dock"), System.Windows.Forms.DockStyle)
        Me.txtName.Enabled = CType(resources.GetObject("txtName.Enabled"), Boolean)
        Me.txtName.Font = CType(resources.GetObject("txtName.Font"), System.Drawing.Font)
        Me.txtName.ImeMode = CType(resources.GetObject("txtName.ImeMode"), System.Windows.Forms.ImeMode)
        Me.txtName.Location = CType(resources.GetObject("txtName.Location"), System.Drawing.Point)
        Me.txtName.MaxLength = CType(resources.GetObject("txtName.MaxLength"), Integer)
        Me.txtName.Multiline = CType(resources.GetObject("txtName.Multiline"), Boolean)
        Me.txtName.Name = "txtName"
        Me.txtName.PasswordChar = CType(resources.GetObject("txtName.PasswordChar"), Char)
        Me.txtName.RightToLeft = CType(resources.GetObject("txtName.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.txtName.ScrollBars = CType(resources.GetObject("txtName.ScrollBars"), System.Windows.Forms.ScrollBars)
        Me.txtName.Size = CType(resources.GetObject("txtName.Size"), System.Drawing.Size)
        Me.txtName.TabIndex = CType(resources.GetObject("txtName.TabIndex"), Integer)
        Me.txtName.Text = resources.GetString("txtName.Text")
        Me.txtName.TextAlign = CType(resources.GetObject("txtName.TextAlign"), System.Windows.Forms.HorizontalAlignment)
        Me.txtName.Visible = CType(resources.GetObject("txtName.Visible"), Boolean)
        Me.txtName.WordWrap = CType(resources.GetObject("txtName.WordWrap"), Boolean)
        '
        'label1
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
        'lblURL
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
        'btnAdvanced
        '
        Me.btnAdvanced.AccessibleDescription = resources.GetString("btnAdvanced.AccessibleDescription")
        Me.btnAdvanced.AccessibleName = resources.GetString("btnAdvanced.AccessibleName")
        Me.btnAdvanced.Anchor = CType(resources.GetObject("btnAdvanced.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.btnAdvanced.BackgroundImage = CType(resources.GetObject("btnAdvanced.BackgroundImage"), System.Drawing.Image)
        Me.btnAdvanced.Dock = CType(resources.GetObject("btnAdvanced.Dock"), System.Windows.Forms.DockStyle)
        Me.btnAdvanced.Enabled = CType(resources.GetObject("btnAdvanced.Enabled"), Boolean)
        Me.btnAdvanced.FlatStyle = CType(resources.GetObject("btnAdvanced.FlatStyle"), System.Windows.Forms.FlatStyle)
        Me.btnAdvanced.Font = CType(resources.GetObject("btnAdvanced.Font"), System.Drawing.Font)
        Me.btnAdvanced.Image = CType(resources.GetObject("btnAdvanced.Image"), System.Drawing.Image)
        Me.btnAdvanced.ImageAlign = CType(resources.GetObject("btnAdvanced.ImageAlign"), System.Drawing.ContentAlignment)
        Me.btnAdvanced.ImageIndex = CType(resources.GetObject("btnAdvanced.ImageIndex"), Integer)
        Me.btnAdvanced.ImeMode = CType(resources.GetObject("btnAdvanced.ImeMode"), System.Windows.Forms.ImeMode)
        Me.btnAdvanced.Location = CType(resources.GetObject("btnAdvanced.Location"), System.Drawing.Point)
        Me.btnAdvanced.Name = "btnAdvanced"
        Me.btnAdvanced.RightToLeft = CType(resources.GetObject("btnAdvanced.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.btnAdvanced.Size = CType(resources.GetObject("btnAdvanced.Size"), System.Drawing.Size)
        Me.btnAdvanced.TabIndex = CType(resources.GetObject("btnAdvanced.TabIndex"), Integer)
        Me.btnAdvanced.Text = resources.GetString("btnAdvanced.Text")
        Me.btnAdvanced.TextAlign = CType(resources.GetObject("btnAdvanced.TextAlign"), System.Drawing.ContentAlignment)
        Me.btnAdvanced.Visible = CType(resources.GetObject("btnAdvanced.Visible"), Boolean)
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
        'Edit
        '
        Me.AccessibleDescription = resources.GetString("$this.AccessibleDescription")
        Me.AccessibleName = resources.GetString("$this.AccessibleName")
        Me.AutoScaleBaseSize = CType(resources.GetObject("$this.AutoScaleBaseSize"), System.Drawing.Size)
        Me.AutoScroll = CType(resources.GetObject("$this.AutoScroll"), Boolean)
        Me.AutoScrollMargin = CType(resources.GetObject("$this.AutoScrollMargin"), System.Drawing.Size)
        Me.AutoScrollMinSize = CType(resources.GetObject("$this.AutoScrollMinSize"), System.Drawing.Size)
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = CType(resources.GetObject("$this.ClientSize"), System.Drawing.Size)
        Me.Controls.Add(Me.btnAdvanced)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.chkSubFolders)
        Me.Controls.Add(Me.txtPath)
        Me.Controls.Add(Me.txtName)
        Me.Controls.Add(Me.label1)
        Me.Controls.Add(Me.lblURL)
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
