Imports Galsato.Mark.Springfield.Libraries.PluginLibrary

Partial Public Class Settings
    Inherits PluginSettingsControl

#Region " Windows Form Designer generated code "

    'UserControl overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents radBoth As System.Windows.Forms.RadioButton
    Friend WithEvents radByMovie As System.Windows.Forms.RadioButton
    Friend WithEvents radByTheater As System.Windows.Forms.RadioButton
    Friend WithEvents label3 As System.Windows.Forms.Label
    Friend WithEvents grpOrg As System.Windows.Forms.GroupBox
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Settings))
        Me.radBoth = New System.Windows.Forms.RadioButton()
        Me.radByMovie = New System.Windows.Forms.RadioButton()
        Me.radByTheater = New System.Windows.Forms.RadioButton()
        Me.label3 = New System.Windows.Forms.Label()
        Me.grpOrg = New System.Windows.Forms.GroupBox()
        Me.grpOrg.SuspendLayout()
        Me.SuspendLayout()
        '
        'radBoth
        '
        Me.radBoth.AccessibleDescription = resources.GetString("radBoth.AccessibleDescription")
        Me.radBoth.AccessibleName = resources.GetString("radBoth.AccessibleName")
        Me.radBoth.Anchor = CType(resources.GetObject("radBoth.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.radBoth.Appearance = CType(resources.GetObject("radBoth.Appearance"), System.Windows.Forms.Appearance)
        Me.radBoth.BackgroundImage = CType(resources.GetObject("radBoth.BackgroundImage"), System.Drawing.Image)
        Me.radBoth.CheckAlign = CType(resources.GetObject("radBoth.CheckAlign"), System.Drawing.ContentAlignment)
        Me.radBoth.Dock = CType(resources.GetObject("radBoth.Dock"), System.Windows.Forms.DockStyle)
        Me.radBoth.Enabled = CType(resources.GetObject("radBoth.Enabled"), Boolean)
        Me.radBoth.FlatStyle = CType(resources.GetObject("radBoth.FlatStyle"), System.Windows.Forms.FlatStyle)
        Me.radBoth.Font = CType(resources.GetObject("radBoth.Font"), System.Drawing.Font)
        Me.radBoth.Image = CType(resources.GetObject("radBoth.Image"), System.Drawing.Image)
        Me.radBoth.ImageAlign = CType(resources.GetObject("radBoth.ImageAlign"), System.Drawing.ContentAlignment)
        Me.radBoth.ImageIndex = CType(resources.GetObject("radBoth.ImageIndex"), Integer)
        Me.radBoth.ImeMode = CType(resources.GetObject("radBoth.ImeMode"), System.Windows.Forms.ImeMode)
        Me.radBoth.Location = CType(resources.GetObject("radBoth.Location"), System.Drawing.Point)
        Me.radBoth.Name = "radBoth"
        Me.radBoth.RightToLeft = CType(resources.GetObject("radBoth.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.radBoth.Size = CType(resources.GetObject("radBoth.Size"), System.Drawing.Size)
        Me.radBoth.TabIndex = CType(resources.GetObject("radBoth.TabIndex"), Integer)
        Me.radBoth.Text = resources.GetString("radBoth.Text")
        Me.radBoth.TextAlign = CType(resources.GetObject("radBoth.TextAlign"), System.Drawing.ContentAlignment)
        Me.radBoth.Visible = CType(resources.GetObject("radBoth.Visible"), Boolean)
        '
        'radByMovie
        '
        Me.radByMovie.AccessibleDescription = resources.GetString("radByMovie.AccessibleDescription")
        Me.radByMovie.AccessibleName = resources.GetString("radByMovie.AccessibleName")
        Me.radByMovie.Anchor = CType(resources.GetObject("radByMovie.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.radByMovie.Appearance = CType(resources.GetObject("radByMovie.Appearance"), System.Windows.Forms.Appearance)
        Me.radByMovie.BackgroundImage = CType(resources.GetObject("radByMovie.BackgroundImage"), System.Drawing.Image)
        Me.radByMovie.CheckAlign = CType(resources.GetObject("radByMovie.CheckAlign"), System.Drawing.ContentAlignment)
        Me.radByMovie.Dock = CType(resources.GetObject("radByMovie.Dock"), System.Windows.Forms.DockStyle)
        Me.radByMovie.Enabled = CType(resources.GetObject("radByMovie.Enabled"), Boolean)
        Me.radByMovie.FlatStyle = CType(resources.GetObject("radByMovie.FlatStyle"), System.Windows.Forms.FlatStyle)
        Me.radByMovie.Font = CType(resources.GetObject("radByMovie.Font"), System.Drawing.Font)
        Me.radByMovie.Image = CType(resources.GetObject("radByMovie.Image"), System.Drawing.Image)
        Me.radByMovie.ImageAlign = CType(resources.GetObject("radByMovie.ImageAlign"), System.Drawing.ContentAlignment)
        Me.radByMovie.ImageIndex = CType(resources.GetObject("radByMovie.ImageIndex"), Integer)
        Me.radByMovie.ImeMode = CType(resources.GetObject("radByMovie.ImeMode"), System.Windows.Forms.ImeMode)
        Me.radByMovie.Location = CType(resources.GetObject("radByMovie.Location"), System.Drawing.Point)
        Me.radByMovie.Name = "radByMovie"
        Me.radByMovie.RightToLeft = CType(resources.GetObject("radByMovie.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.radByMovie.Size = CType(resources.GetObject("radByMovie.Size"), System.Drawing.Size)
        Me.radByMovie.TabIndex = CType(resources.GetObject("radByMovie.TabIndex"), Integer)
        Me.radByMovie.Text = resources.GetString("radByMovie.Text")
        Me.radByMovie.TextAlign = CType(resources.GetObject("radByMovie.TextAlign"), System.Drawing.ContentAlignment)
        Me.radByMovie.Visible = CType(resources.GetObject("radByMovie.Visible"), Boolean)
        '
        'radByTheater
        '
        Me.radByTheater.AccessibleDescription = resources.GetString("radByTheater.AccessibleDescription")
        Me.radByTheater.AccessibleName = resources.GetString("radByTheater.AccessibleName")
        Me.radByTheater.Anchor = CType(resources.GetObject("radByTheater.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.radByTheater.Appearance = CType(resources.GetObject("radByTheater.Appearance"), System.Windows.Forms.Appearance)
        Me.radByTheater.BackgroundImage = CType(resources.GetObject("radByTheater.BackgroundImage"), System.Drawing.Image)
        Me.radByTheater.CheckAlign = CType(resources.GetObject("radByTheater.CheckAlign"), System.Drawing.ContentAlignment)
        Me.radByTheater.Dock = CType(resources.GetObject("radByTheater.Dock"), System.Windows.Forms.DockStyle)
        Me.radByTheater.Enabled = CType(resources.GetObject("radByTheater.Enabled"), Boolean)
        Me.radByTheater.FlatStyle = CType(resources.GetObject("radByTheater.FlatStyle"), System.Windows.Forms.FlatStyle)
        Me.radByTheater.Font = CType(resources.GetObject("radByTheater.Font"), System.Drawing.Font)
        Me.radByTheater.Image = CType(resources.GetObject("radByTheater.Image"), System.Drawing.Image)
        Me.radByTheater.ImageAlign = CType(resources.GetObject("radByTheater.ImageAlign"), System.Drawing.ContentAlignment)
        Me.radByTheater.ImageIndex = CType(resources.GetObject("radByTheater.ImageIndex"), Integer)
        Me.radByTheater.ImeMode = CType(resources.GetObject("radByTheater.ImeMode"), System.Windows.Forms.ImeMode)
        Me.radByTheater.Location = CType(resources.GetObject("radByTheater.Location"), System.Drawing.Point)
        Me.radByTheater.Name = "radByTheater"
        Me.radByTheater.RightToLeft = CType(resources.GetObject("radByTheater.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.radByTheater.Size = CType(resources.GetObject("radByTheater.Size"), System.Drawing.Size)
        Me.radByTheater.TabIndex = CType(resources.GetObject("radByTheater.TabIndex"), Integer)
        Me.radByTheater.Text = resources.GetString("radByTheater.Text")
        Me.radByTheater.TextAlign = CType(resources.GetObject("radByTheater.TextAlign"), System.Drawing.ContentAlignment)
        Me.radByTheater.Visible = CType(resources.GetObject("radByTheater.Visible"), Boolean)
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
        'grpOrg
        '
        Me.grpOrg.AccessibleDescription = resources.GetString("grpOrg.AccessibleDescription")
        Me.grpOrg.AccessibleName = resources.GetString("grpOrg.AccessibleName")
        Me.grpOrg.Anchor = CType(resources.GetObject("grpOrg.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.grpOrg.BackgroundImage = CType(resources.GetObject("grpOrg.BackgroundImage"), System.Drawing.Image)
        Me.grpOrg.Controls.Add(Me.radBoth)
        Me.grpOrg.Controls.Add(Me.radByMovie)
        Me.grpOrg.Controls.Add(Me.radByTheater)
        Me.grpOrg.Controls.Add(Me.label3)
        Me.grpOrg.Dock = CType(resources.GetObject("grpOrg.Dock"), System.Windows.Forms.DockStyle)
        Me.grpOrg.Enabled = CType(resources.GetObject("grpOrg.Enabled"), Boolean)
        Me.grpOrg.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.grpOrg.Font = CType(resources.GetObject("grpOrg.Font"), System.Drawing.Font)
        Me.grpOrg.ImeMode = CType(resources.GetObject("grpOrg.ImeMode"), System.Windows.Forms.ImeMode)
        Me.grpOrg.Location = CType(resources.GetObject("grpOrg.Location"), System.Drawing.Point)
        Me.grpOrg.Name = "grpOrg"
        Me.grpOrg.RightToLeft = CType(resources.GetObject("grpOrg.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.grpOrg.Size = CType(resources.GetObject("grpOrg.Size"), System.Drawing.Size)
        Me.grpOrg.TabIndex = CType(resources.GetObject("grpOrg.TabIndex"), Integer)
        Me.grpOrg.TabStop = False
        Me.grpOrg.Text = resources.GetString("grpOrg.Text")
        Me.grpOrg.Visible = CType(resources.GetObject("grpOrg.Visible"), Boolean)
        '
        'Settings
        '
        Me.AccessibleDescription = resources.GetString("$this.AccessibleDescription")
        Me.AccessibleName = resources.GetString("$this.AccessibleName")
        Me.AutoScroll = CType(resources.GetObject("$this.AutoScroll"), Boolean)
        Me.AutoScrollMargin = CType(resources.GetObject("$this.AutoScrollMargin"), System.Drawing.Size)
        Me.AutoScrollMinSize = CType(resources.GetObject("$this.AutoScrollMinSize"), System.Drawing.Size)
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.Controls.Add(Me.grpOrg)
        Me.Enabled = CType(resources.GetObject("$this.Enabled"), Boolean)
        Me.Font = CType(resources.GetObject("$this.Font"), System.Drawing.Font)
        Me.ImeMode = CType(resources.GetObject("$this.ImeMode"), System.Windows.Forms.ImeMode)
        Me.Location = CType(resources.GetObject("$this.Location"), System.Drawing.Point)
        Me.Name = "Settings"
        Me.RightToLeft = CType(resources.GetObject("$this.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.Size = CType(resources.GetObject("$this.Size"), System.Drawing.Size)
        Me.grpOrg.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
