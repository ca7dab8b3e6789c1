<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Settings
    Inherits Galsato.Mark.Springfield.Libraries.PluginLibrary.PluginSettingsControl

    'Control overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (Me.components Is Nothing) Then
                Me.components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Component Designer.
    'It can be modified using the Visual Basic Component Designer.
    'Do not modify it using the code editor.
    Friend WithEvents label2 As System.Windows.Forms.Label
    Friend WithEvents radUSA As System.Windows.Forms.RadioButton
    Friend WithEvents radCanada As System.Windows.Forms.RadioButton
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Settings))
        Me.label2 = New System.Windows.Forms.Label
        Me.radUSA = New System.Windows.Forms.RadioButton
        Me.radCanada = New System.Windows.Forms.RadioButton
        Me.SuspendLayout()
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
        'radUSA
        '
        Me.radUSA.AccessibleDescription = resources.GetString("radUSA.AccessibleDescription")
        Me.radUSA.AccessibleName = resources.GetString("radUSA.AccessibleName")
        Me.radUSA.Anchor = CType(resources.GetObject("radUSA.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.radUSA.Appearance = CType(resources.GetObject("radUSA.Appearance"), System.Windows.Forms.Appearance)
        Me.radUSA.BackgroundImage = CType(resources.GetObject("radUSA.BackgroundImage"), System.Drawing.Image)
        Me.radUSA.CheckAlign = CType(resources.GetObject("radUSA.CheckAlign"), System.Drawing.ContentAlignment)
        Me.radUSA.Checked = True
        Me.radUSA.Dock = CType(resources.GetObject("radUSA.Dock"), System.Windows.Forms.DockStyle)
        Me.radUSA.Enabled = CType(resources.GetObject("radUSA.Enabled"), Boolean)
        Me.radUSA.FlatStyle = CType(resources.GetObject("radUSA.FlatStyle"), System.Windows.Forms.FlatStyle)
        Me.radUSA.Font = CType(resources.GetObject("radUSA.Font"), System.Drawing.Font)
        Me.radUSA.Image = CType(resources.GetObject("radUSA.Image"), System.Drawing.Image)
        Me.radUSA.ImageAlign = CType(resources.GetObject("radUSA.ImageAlign"), System.Drawing.ContentAlignment)
        Me.radUSA.ImageIndex = CType(resources.GetObject("radUSA.ImageIndex"), Integer)
        Me.radUSA.ImeMode = CType(resources.GetObject("radUSA.ImeMode"), System.Windows.Forms.ImeMode)
        Me.radUSA.Location = CType(resources.GetObject("radUSA.Location"), System.Drawing.Point)
        Me.radUSA.Name = "radUSA"
        Me.radUSA.RightToLeft = CType(resources.GetObject("radUSA.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.radUSA.Size = CType(resources.GetObject("radUSA.Size"), System.Drawing.Size)
        Me.radUSA.TabIndex = CType(resources.GetObject("radUSA.TabIndex"), Integer)
        Me.radUSA.TabStop = True
        Me.radUSA.Text = resources.GetString("radUSA.Text")
        Me.radUSA.TextAlign = CType(resources.GetObject("radUSA.TextAlign"), System.Drawing.ContentAlignment)
        Me.radUSA.Visible = CType(resources.GetObject("radUSA.Visible"), Boolean)
        '
        'radCanada
        '
        Me.radCanada.AccessibleDescription = resources.GetString("radCanada.AccessibleDescription")
        Me.radCanada.AccessibleName = resources.GetString("radCanada.AccessibleName")
        Me.radCanada.Anchor = CType(resources.GetObject("radCanada.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.radCanada.Appearance = CType(resources.GetObject("radCanada.Appearance"), System.Windows.Forms.Appearance)
        Me.radCanada.BackgroundImage = CType(resources.GetObject("radCanada.BackgroundImage"), System.Drawing.Image)
        Me.radCanada.CheckAlign = CType(resources.GetObject("radCanada.CheckAlign"), System.Drawing.ContentAlignment)
        Me.radCanada.Dock = CType(resources.GetObject("radCanada.Dock"), System.Windows.Forms.DockStyle)
        Me.radCanada.Enabled = CType(resources.GetObject("radCanada.Enabled"), Boolean)
        Me.radCanada.FlatStyle = CType(resources.GetObject("radCanada.FlatStyle"), System.Windows.Forms.FlatStyle)
        Me.radCanada.Font = CType(resources.GetObject("radCanada.Font"), System.Drawing.Font)
        Me.radCanada.Image = CType(resources.GetObject("radCanada.Image"), System.Drawing.Image)
        Me.radCanada.ImageAlign = CType(resources.GetObject("radCanada.ImageAlign"), System.Drawing.ContentAlignment)
        Me.radCanada.ImageIndex = CType(resources.GetObject("radCanada.ImageIndex"), Integer)
        Me.radCanada.ImeMode = CType(resources.GetObject("radCanada.ImeMode"), System.Windows.Forms.ImeMode)
        Me.radCanada.Location = CType(resources.GetObject("radCanada.Location"), System.Drawing.Point)
        Me.radCanada.Name = "radCanada"
        Me.radCanada.RightToLeft = CType(resources.GetObject("radCanada.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.radCanada.Size = CType(resources.GetObject("radCanada.Size"), System.Drawing.Size)
        Me.radCanada.TabIndex = CType(resources.GetObject("radCanada.TabIndex"), Integer)
        Me.radCanada.Text = resources.GetString("radCanada.Text")
        Me.radCanada.TextAlign = CType(resources.GetObject("radCanada.TextAlign"), System.Drawing.ContentAlignment)
        Me.radCanada.Visible = CType(resources.GetObject("radCanada.Visible"), Boolean)
        '
        'Settings
        '
        Me.AccessibleDescription = resources.GetString("$this.AccessibleDescription")
        Me.AccessibleName = resources.GetString("$this.AccessibleName")
        Me.AutoScroll = CType(resources.GetObject("$this.AutoScroll"), Boolean)
        Me.AutoScrollMargin = CType(resources.GetObject("$this.AutoScrollMargin"), System.Drawing.Size)
        Me.AutoScrollMinSize = CType(resources.GetObject("$this.AutoScrollMinSize"), System.Drawing.Size)
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.Controls.Add(Me.radCanada)
        Me.Controls.Add(Me.radUSA)
        Me.Controls.Add(Me.label2)
        Me.Enabled = CType(resources.GetObject("$this.Enabled"), Boolean)
        Me.Font = CType(resources.GetObject("$this.Font"), System.Drawing.Font)
        Me.ImeMode = CType(resources.GetObject("$this.ImeMode"), System.Windows.Forms.ImeMode)
        Me.Location = CType(resources.GetObject("$this.Location"), System.Drawing.Point)
        Me.Name = "Settings"
        Me.RightToLeft = CType(resources.GetObject("$this.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.Size = CType(resources.GetObject("$this.Size"), System.Drawing.Size)
        Me.ResumeLayout(False)

    End Sub

End Class
