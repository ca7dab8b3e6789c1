Partial Class SelectFolderOrFile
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
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnAddFiles As System.Windows.Forms.Button
    Friend WithEvents btnAddFolders As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(SelectFolderOrFile))
        Me.Label1 = New System.Windows.Forms.Label
        Me.btnAddFiles = New System.Windows.Forms.Button
        Me.btnAddFolders = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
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
        'btnAddFiles
        '
        Me.btnAddFiles.AccessibleDescription = resources.GetString("btnAddFiles.AccessibleDescription")
        Me.btnAddFiles.AccessibleName = resources.GetString("btnAddFiles.AccessibleName")
        Me.btnAddFiles.Anchor = CType(resources.GetObject("btnAddFiles.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.btnAddFiles.BackgroundImage = CType(resources.GetObject("btnAddFiles.BackgroundImage"), System.Drawing.Image)
        Me.btnAddFiles.Dock = CType(resources.GetObject("btnAddFiles.Dock"), System.Windows.Forms.DockStyle)
        Me.btnAddFiles.Enabled = CType(resources.GetObject("btnAddFiles.Enabled"), Boolean)
        Me.btnAddFiles.FlatStyle = CType(resources.GetObject("btnAddFiles.FlatStyle"), System.Windows.Forms.FlatStyle)
        Me.btnAddFiles.Font = CType(resources.GetObject("btnAddFiles.Font"), System.Drawing.Font)
        Me.btnAddFiles.Image = CType(resources.GetObject("btnAddFiles.Image"), System.Drawing.Image)
        Me.btnAddFiles.ImageAlign = CType(resources.GetObject("btnAddFiles.ImageAlign"), System.Drawing.ContentAlignment)
        Me.btnAddFiles.ImageIndex = CType(resources.GetObject("btnAddFiles.ImageIndex"), Integer)
        Me.btnAddFiles.ImeMode = CType(resources.GetObject("btnAddFiles.ImeMode"), System.Windows.Forms.ImeMode)
        Me.btnAddFiles.Location = CType(resources.GetObject("btnAddFiles.Location"), System.Drawing.Point)
        Me.btnAddFiles.Name = "btnAddFiles"
        Me.btnAddFiles.RightToLeft = CType(resources.GetObject("btnAddFiles.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.btnAddFiles.Size = CType(resources.GetObject("btnAddFiles.Size"), System.Drawing.Size)
        Me.btnAddFiles.TabIndex = CType(resources.GetObject("btnAddFiles.TabIndex"), Integer)
        Me.btnAddFiles.Text = resources.GetString("btnAddFiles.Text")
        Me.btnAddFiles.TextAlign = CType(resources.GetObject("btnAddFiles.TextAlign"), System.Drawing.ContentAlignment)
        Me.btnAddFiles.Visible = CType(resources.GetObject("btnAddFiles.Visible"), Boolean)
        '
        'btnAddFolders
        '
        Me.btnAddFolders.AccessibleDescription = resources.GetString("btnAddFolders.AccessibleDescription")
        Me.btnAddFolders.AccessibleName = resources.GetString("btnAddFolders.AccessibleName")
        Me.btnAddFolders.Anchor = CType(resources.GetObject("btnAddFolders.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.btnAddFolders.BackgroundImage = CType(resources.GetObject("btnAddFolders.BackgroundImage"), System.Drawing.Image)
        Me.btnAddFolders.Dock = CType(resources.GetObject("btnAddFolders.Dock"), System.Windows.Forms.DockStyle)
        Me.btnAddFolders.Enabled = CType(resources.GetObject("btnAddFolders.Enabled"), Boolean)
        Me.btnAddFolders.FlatStyle = CType(resources.GetObject("btnAddFolders.FlatStyle"), System.Windows.Forms.FlatStyle)
        Me.btnAddFolders.Font = CType(resources.GetObject("btnAddFolders.Font"), System.Drawing.Font)
        Me.btnAddFolders.Image = CType(resources.GetObject("btnAddFolders.Image"), System.Drawing.Image)
        Me.btnAddFolders.ImageAlign = CType(resources.GetObject("btnAddFolders.ImageAlign"), System.Drawing.ContentAlignment)
        Me.btnAddFolders.ImageIndex = CType(resources.GetObject("btnAddFolders.ImageIndex"), Integer)
        Me.btnAddFolders.ImeMode = CType(resources.GetObject("btnAddFolders.ImeMode"), System.Windows.Forms.ImeMode)
        Me.btnAddFolders.Location = CType(resources.GetObject("btnAddFolders.Location"), System.Drawing.Point)
        Me.btnAddFolders.Name = "btnAddFolders"
        Me.btnAddFolders.RightToLeft = CType(resources.GetObject("btnAddFolders.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.btnAddFolders.Size = CType(resources.GetObject("btnAddFolders.Size"), System.Drawing.Size)
        Me.btnAddFolders.TabIndex = CType(resources.GetObject("btnAddFolders.TabIndex"), Integer)
        Me.btnAddFolders.Text = resources.GetString("btnAddFolders.Text")
        Me.btnAddFolders.TextAlign = CType(resources.GetObject("btnAddFolders.TextAlign"), System.Drawing.ContentAlignment)
        Me.btnAddFolders.Visible = CType(resources.GetObject("btnAddFolders.Visible"), Boolean)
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
        'SelectFolderOrFile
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
        Me.Controls.Add(Me.btnAddFolders)
        Me.Controls.Add(Me.btnAddFiles)
        Me.Controls.Add(Me.Label1)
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
        Me.Name = "SelectFolderOrFile"
        Me.RightToLeft = CType(resources.GetObject("$this.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.StartPosition = CType(resources.GetObject("$this.StartPosition"), System.Windows.Forms.FormStartPosition)
        Me.Text = resources.GetString("$this.Text")
        Me.ResumeLayout(False)

    End Sub

End Class
