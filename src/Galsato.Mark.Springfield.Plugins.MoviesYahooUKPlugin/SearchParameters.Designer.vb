Partial Class SearchParameters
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

    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents label3 As System.Windows.Forms.Label
    Friend WithEvents txtCity As System.Windows.Forms.TextBox
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(SearchParameters))
        Me.txtCity = New System.Windows.Forms.TextBox
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnOK = New System.Windows.Forms.Button
        Me.label3 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'txtCity
        '
        Me.txtCity.AccessibleDescription = resources.GetString("txtCity.AccessibleDescription")
        Me.txtCity.AccessibleName = resources.GetString("txtCity.AccessibleName")
        Me.txtCity.Anchor = CType(resources.GetObject("txtCity.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.txtCity.AutoSize = CType(resources.GetObject("txtCity.AutoSize"), Boolean)
        Me.txtCity.BackgroundImage = CType(resources.GetObject("txtCity.BackgroundImage"), System.Drawing.Image)
        Me.txtCity.Dock = CType(resources.GetObject("txtCity.Dock"), System.Windows.Forms.DockStyle)
        Me.txtCity.Enabled = CType(resources.GetObject("txtCity.Enabled"), Boolean)
        Me.txtCity.Font = CType(resources.GetObject("txtCity.Font"), System.Drawing.Font)
        Me.txtCity.ImeMode = CType(resources.GetObject("txtCity.ImeMode"), System.Windows.Forms.ImeMode)
        Me.txtCity.Location = CType(resources.GetObject("txtCity.Location"), System.Drawing.Point)
        Me.txtCity.MaxLength = CType(resources.GetObject("txtCity.MaxLength"), Integer)
        Me.txtCity.Multiline = CType(resources.GetObject("txtCity.Multiline"), Boolean)
        Me.txtCity.Name = "txtCity"
        Me.txtCity.PasswordChar = CType(resources.GetObject("txtCity.PasswordChar"), Char)
        Me.txtCity.RightToLeft = CType(resources.GetObject("txtCity.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.txtCity.ScrollBars = CType(resources.GetObject("txtCity.ScrollBars"), System.Windows.Forms.ScrollBars)
        Me.txtCity.Size = CType(resources.GetObject("txtCity.Size"), System.Drawing.Size)
        Me.txtCity.TabIndex = CType(resources.GetObject("txtCity.TabIndex"), Integer)
        Me.txtCity.Text = resources.GetString("txtCity.Text")
        Me.txtCity.TextAlign = CType(resources.GetObject("txtCity.TextAlign"), System.Windows.Forms.HorizontalAlignment)
        Me.txtCity.Visible = CType(resources.GetObject("txtCity.Visible"), Boolean)
        Me.txtCity.WordWrap = CType(resources.GetObject("txtCity.WordWrap"), Boolean)
        '
        'btnCancel
        '
        Me.btnCancel.AccessibleDescription = resources.GetString("btnCancel.AccessibleDescription")
        Me.btnCancel.AccessibleName = resources.GetString("btnCancel.AccessibleName")
        Me.btnCancel.Anchor = CType(resources.GetObject("btnCancel.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.BackgroundImage = CType(resources.GetObject("btnCancel.BackgroundImage"), System.Drawing.Image)
        Me.btnCancel.CausesValidation = False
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
        'label3
        '
        Me.label3.AccessibleDescription = resources.GetString("label3.AccessibleDescription")
        Me.label3.AccessibleName = resources.GetString("label3.AccessibleName")
        Me.label3.Anchor = CType(resources.GetObject("label3.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.label3.AutoSize = CType(resources.GetObject("label3.AutoSize"), Boolean)
        Me.label3.BackColor = System.Drawing.Color.Transparent
        Me.label3.Dock = CType(resources.GetObject("label3.Dock"), System.Windows.Forms.DockStyle)
        Me.label3.Enabled = CType(resources.GetObject("label3.Enabled"), Boolean)
        Me.label3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.label3.Font = CType(resources.GetObject("label3.Font"), System.Drawing.Font)
        Me.label3.ForeColor = System.Drawing.Color.Black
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
        'SearchParameters
        '
        Me.AccessibleDescription = resources.GetString("$this.AccessibleDescription")
        Me.AccessibleName = resources.GetString("$this.AccessibleName")
        Me.AutoScaleBaseSize = CType(resources.GetObject("$this.AutoScaleBaseSize"), System.Drawing.Size)
        Me.AutoScroll = CType(resources.GetObject("$this.AutoScroll"), Boolean)
        Me.AutoScrollMargin = CType(resources.GetObject("$this.AutoScrollMargin"), System.Drawing.Size)
        Me.AutoScrollMinSize = CType(resources.GetObject("$this.AutoScrollMinSize"), System.Drawing.Size)
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = CType(resources.GetObject("$this.ClientSize"), System.Drawing.Size)
        Me.Controls.Add(Me.txtCity)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.label3)
        Me.Enabled = CType(resources.GetObject("$this.Enabled"), Boolean)
        Me.Font = CType(resources.GetObject("$this.Font"), System.Drawing.Font)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.ImeMode = CType(resources.GetObject("$this.ImeMode"), System.Windows.Forms.ImeMode)
        Me.Location = CType(resources.GetObject("$this.Location"), System.Drawing.Point)
        Me.MaximizeBox = False
        Me.MaximumSize = CType(resources.GetObject("$this.MaximumSize"), System.Drawing.Size)
        Me.MinimizeBox = False
        Me.MinimumSize = CType(resources.GetObject("$this.MinimumSize"), System.Drawing.Size)
        Me.Name = "SearchParameters"
        Me.RightToLeft = CType(resources.GetObject("$this.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.ShowInTaskbar = False
        Me.StartPosition = CType(resources.GetObject("$this.StartPosition"), System.Windows.Forms.FormStartPosition)
        Me.Text = resources.GetString("$this.Text")
        Me.ResumeLayout(False)

    End Sub

End Class
