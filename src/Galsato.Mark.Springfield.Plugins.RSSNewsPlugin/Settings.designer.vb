Partial Class Settings
    Inherits Galsato.Mark.Springfield.Libraries.PluginLibrary.PluginSettingsControl

    'Control overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents nudDays As System.Windows.Forms.NumericUpDown
    Friend WithEvents label1 As System.Windows.Forms.Label

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Settings))
        Me.nudDays = New System.Windows.Forms.NumericUpDown
        Me.label1 = New System.Windows.Forms.Label
        CType(Me.nudDays, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'nudDays
        '
        Me.nudDays.AccessibleDescription = resources.GetString("nudDays.AccessibleDescription")
        Me.nudDays.AccessibleName = resources.GetString("nudDays.AccessibleName")
        Me.nudDays.Anchor = CType(resources.GetObject("nudDays.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.nudDays.Dock = CType(resources.GetObject("nudDays.Dock"), System.Windows.Forms.DockStyle)
        Me.nudDays.Enabled = CType(resources.GetObject("nudDays.Enabled"), Boolean)
        Me.nudDays.Font = CType(resources.GetObject("nudDays.Font"), System.Drawing.Font)
        Me.nudDays.ImeMode = CType(resources.GetObject("nudDays.ImeMode"), System.Windows.Forms.ImeMode)
        Me.nudDays.Location = CType(resources.GetObject("nudDays.Location"), System.Drawing.Point)
        Me.nudDays.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.nudDays.Name = "nudDays"
        Me.nudDays.RightToLeft = CType(resources.GetObject("nudDays.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.nudDays.Size = CType(resources.GetObject("nudDays.Size"), System.Drawing.Size)
        Me.nudDays.TabIndex = CType(resources.GetObject("nudDays.TabIndex"), Integer)
        Me.nudDays.TextAlign = CType(resources.GetObject("nudDays.TextAlign"), System.Windows.Forms.HorizontalAlignment)
        Me.nudDays.ThousandsSeparator = CType(resources.GetObject("nudDays.ThousandsSeparator"), Boolean)
        Me.nudDays.UpDownAlign = CType(resources.GetObject("nudDays.UpDownAlign"), System.Windows.Forms.LeftRightAlignment)
        Me.nudDays.Visible = CType(resources.GetObject("nudDays.Visible"), Boolean)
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
        'Settings
        '
        Me.AccessibleDescription = resources.GetString("$this.AccessibleDescription")
        Me.AccessibleName = resources.GetString("$this.AccessibleName")
        Me.AutoScroll = CType(resources.GetObject("$this.AutoScroll"), Boolean)
        Me.AutoScrollMargin = CType(resources.GetObject("$this.AutoScrollMargin"), System.Drawing.Size)
        Me.AutoScrollMinSize = CType(resources.GetObject("$this.AutoScrollMinSize"), System.Drawing.Size)
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.Controls.Add(Me.nudDays)
        Me.Controls.Add(Me.label1)
        Me.Enabled = CType(resources.GetObject("$this.Enabled"), Boolean)
        Me.Font = CType(resources.GetObject("$this.Font"), System.Drawing.Font)
        Me.ImeMode = CType(resources.GetObject("$this.ImeMode"), System.Windows.Forms.ImeMode)
        Me.Location = CType(resources.GetObject("$this.Location"), System.Drawing.Point)
        Me.Name = "Settings"
        Me.RightToLeft = CType(resources.GetObject("$this.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.Size = CType(resources.GetObject("$this.Size"), System.Drawing.Size)
        CType(Me.nudDays, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
