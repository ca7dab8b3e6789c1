Partial Class TrayMessage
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

    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents chkDoNotDisplay As System.Windows.Forms.CheckBox
    Friend WithEvents label2 As System.Windows.Forms.Label
    Friend WithEvents label1 As System.Windows.Forms.Label
    Friend WithEvents picIcon As System.Windows.Forms.PictureBox
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(TrayMessage))
        Me.btnOK = New System.Windows.Forms.Button
        Me.chkDoNotDisplay = New System.Windows.Forms.CheckBox
        Me.label2 = New System.Windows.Forms.Label
        Me.picIcon = New System.Windows.Forms.PictureBox
        Me.label1 = New System.Windows.Forms.Label
        Me.SuspendLayout()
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
        'chkDoNotDisplay
        '
        Me.chkDoNotDisplay.AccessibleDescription = resources.GetString("chkDoNotDisplay.AccessibleDescription")
        Me.chkDoNotDisplay.AccessibleName = resources.GetString("chkDoNotDisplay.AccessibleName")
        Me.chkDoNotDisplay.Anchor = CType(resources.GetObject("chkDoNotDisplay.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.chkDoNotDisplay.Appearance = CType(resources.GetObject("chkDoNotDisplay.Appearance"), System.Windows.Forms.Appearance)
        Me.chkDoNotDisplay.BackgroundImage = CType(resources.GetObject("chkDoNotDisplay.BackgroundImage"), System.Drawing.Image)
        Me.chkDoNotDisplay.CheckAlign = CType(resources.GetObject("chkDoNotDisplay.CheckAlign"), System.Drawing.ContentAlignment)
        Me.chkDoNotDisplay.Dock = CType(resources.GetObject("chkDoNotDisplay.Dock"), System.Windows.Forms.DockStyle)
        Me.chkDoNotDisplay.Enabled = CType(resources.GetObject("chkDoNotDisplay.Enabled"), Boolean)
        Me.chkDoNotDisplay.FlatStyle = CType(resources.GetObject("chkDoNotDisplay.FlatStyle"), System.Windows.Forms.FlatStyle)
        Me.chkDoNotDisplay.Font = CType(resources.GetObject("chkDoNotDisplay.Font"), System.Drawing.Font)
        Me.chkDoNotDisplay.Image = CType(resources.GetObject("chkDoNotDisplay.Image"), System.Drawing.Image)
        Me.chkDoNotDisplay.ImageAlign = CType(resources.GetObject("chkDoNotDisplay.ImageAlign"), System.Drawing.ContentAlignment)
        Me.chkDoNotDisplay.ImageIndex = CType(resources.GetObject("chkDoNotDisplay.ImageIndex"), Integer)
        Me.chkDoNotDisplay.ImeMode = CType(resources.GetObject("chkDoNotDisplay.ImeMode"), System.Windows.Forms.ImeMode)
        Me.chkDoNotDisplay.Location = CType(resources.GetObject("chkDoNotDisplay.Location"), System.Drawing.Point)
        Me.chkDoNotDisplay.Name = "chkDoNotDisplay"
        Me.chkDoNotDisplay.RightToLeft = CType(resources.GetObject("chkDoNotDisplay.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.chkDoNotDisplay.Size = CType(resources.GetObject("chkDoNotDisplay.Size"), System.Drawing.Size)
        Me.chkDoNotDisplay.TabIndex = CType(resources.GetObject("chkDoNotDisplay.TabIndex"), Integer)
        Me.chkDoNotDisplay.Text = resources.GetString("chkDoNotDisplay.Text")
        Me.chkDoNotDisplay.TextAlign = CType(resources.GetObject("chkDoNotDisplay.TextAlign"), System.Drawing.ContentAlignment)
        Me.chkDoNotDisplay.Visible = CType(resources.GetObject("chkDoNotDisplay.Visible"), Boolean)
        '
        'label2
        '
        Me.label2.AccessibleDescription = resources.GetString("label2.AccessibleDescription")
        Me.label2.AccessibleName = resources.GetString("label2.AccessibleName")
        Me.label2.Anchor = CType(resources.GetObject("label2.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.label2.AutoSize = CType(resources.GetObject("label2.AutoSize"), Boolean)
        Me.label2.Dock = CType(resources.GetObject("label2.Dock"), System.Windows.Forms.DockStyle)
        Me.label2.Enabled = CType(resources.GetObject("label2.Enabled"), Boolean)
        Me.label2.Font = CType(resources.GetObject("label2.Font"), System.Drawing.Font)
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
        'picIcon
        '
        Me.picIcon.AccessibleDescription = resources.GetString("picIcon.AccessibleDescription")
        Me.picIcon.AccessibleName = resources.GetString("picIcon.AccessibleName")
        Me.picIcon.Anchor = CType(resources.GetObject("picIcon.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.picIcon.BackgroundImage = CType(resources.GetObject("picIcon.BackgroundImage"), System.Drawing.Image)
        Me.picIcon.Dock = CType(resources.GetObject("picIcon.Dock"), System.Windows.Forms.DockStyle)
        Me.picIcon.Enabled = CType(resources.GetObject("picIcon.Enabled"), Boolean)
        Me.picIcon.Font = CType(resources.GetObject("picIcon.Font"), System.Drawing.Font)
        Me.picIcon.Image = CType(resources.GetObject("picIcon.Image"), System.Drawing.Image)
        Me.picIcon.ImeMode = CType(resources.GetObject("picIcon.ImeMode"), System.Windows.Forms.ImeMode)
        Me.picIcon.Location = CType(resources.GetObject("picIcon.Location"), System.Drawing.Point)
        Me.picIcon.Name = "picIcon"
        Me.picIcon.RightToLeft = CType(resources.GetObject("picIcon.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.picIcon.Size = CType(resources.GetObject("picIcon.Size"), System.Drawing.Size)
        Me.picIcon.SizeMode = CType(resources.GetObject("picIcon.SizeMode"), System.Windows.Forms.PictureBoxSizeMode)
        Me.picIcon.TabIndex = CType(resources.GetObject("picIcon.TabIndex"), Integer)
        Me.picIcon.TabStop = False
        Me.picIcon.Text = resources.GetString("picIcon.Text")
        Me.picIcon.Visible = CType(resources.GetObject("picIcon.Visible"), Boolean)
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
        'TrayMessage
        '
        Me.AccessibleDescription = resources.GetString("$this.AccessibleDescription")
        Me.AccessibleName = resources.GetString("$this.AccessibleName")
        Me.AutoScaleBaseSize = CType(resources.GetObject("$this.AutoScaleBaseSize"), System.Drawing.Size)
        Me.AutoScroll = CType(resources.GetObject("$this.AutoScroll"), Boolean)
        Me.AutoScrollMargin = CType(resources.GetObject("$this.AutoScrollMargin"), System.Drawing.Size)
        Me.AutoScrollMinSize = CType(resources.GetObject("$this.AutoScrollMinSize"), System.Drawing.Size)
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = CType(resources.GetObject("$this.ClientSize"), System.Drawing.Size)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.chkDoNotDisplay)
        Me.Controls.Add(Me.label2)
        Me.Controls.Add(Me.picIcon)
        Me.Controls.Add(Me.label1)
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
        Me.Name = "TrayMessage"
        Me.RightToLeft = CType(resources.GetObject("$this.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.ShowInTaskbar = False
        Me.StartPosition = CType(resources.GetObject("$this.StartPosition"), System.Windows.Forms.FormStartPosition)
        Me.Text = resources.GetString("$this.Text")
        Me.ResumeLayout(False)

    End Sub
End Class
