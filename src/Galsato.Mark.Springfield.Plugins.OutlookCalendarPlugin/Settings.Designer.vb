<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Settings
    Inherits Springfield.Libraries.PluginLibrary.PluginSettingsControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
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
    Friend WithEvents label3 As System.Windows.Forms.Label
    Friend WithEvents nudFutureDays As System.Windows.Forms.NumericUpDown
    Friend WithEvents grpFuture As System.Windows.Forms.GroupBox
    Friend WithEvents chkIncludePastAppointments As System.Windows.Forms.CheckBox
    Friend WithEvents label2 As System.Windows.Forms.Label
    Friend WithEvents nudPastDays As System.Windows.Forms.NumericUpDown
    Friend WithEvents chkSingleFiles As System.Windows.Forms.CheckBox
    Friend WithEvents chkIncludeRecurringAppointments As System.Windows.Forms.CheckBox
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Settings))
        Me.label3 = New System.Windows.Forms.Label
        Me.nudFutureDays = New System.Windows.Forms.NumericUpDown
        Me.grpFuture = New System.Windows.Forms.GroupBox
        Me.label2 = New System.Windows.Forms.Label
        Me.chkIncludePastAppointments = New System.Windows.Forms.CheckBox
        Me.nudPastDays = New System.Windows.Forms.NumericUpDown
        Me.chkIncludeRecurringAppointments = New System.Windows.Forms.CheckBox
        Me.chkSingleFiles = New System.Windows.Forms.CheckBox
        CType(Me.nudFutureDays, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpFuture.SuspendLayout()
        CType(Me.nudPastDays, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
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
        'nudFutureDays
        '
        Me.nudFutureDays.AccessibleDescription = resources.GetString("nudFutureDays.AccessibleDescription")
        Me.nudFutureDays.AccessibleName = resources.GetString("nudFutureDays.AccessibleName")
        Me.nudFutureDays.Anchor = CType(resources.GetObject("nudFutureDays.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.nudFutureDays.Dock = CType(resources.GetObject("nudFutureDays.Dock"), System.Windows.Forms.DockStyle)
        Me.nudFutureDays.Enabled = CType(resources.GetObject("nudFutureDays.Enabled"), Boolean)
        Me.nudFutureDays.Font = CType(resources.GetObject("nudFutureDays.Font"), System.Drawing.Font)
        Me.nudFutureDays.ImeMode = CType(resources.GetObject("nudFutureDays.ImeMode"), System.Windows.Forms.ImeMode)
        Me.nudFutureDays.Location = CType(resources.GetObject("nudFutureDays.Location"), System.Drawing.Point)
        Me.nudFutureDays.Maximum = New Decimal(New Integer() {365, 0, 0, 0})
        Me.nudFutureDays.Name = "nudFutureDays"
        Me.nudFutureDays.RightToLeft = CType(resources.GetObject("nudFutureDays.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.nudFutureDays.Size = CType(resources.GetObject("nudFutureDays.Size"), System.Drawing.Size)
        Me.nudFutureDays.TabIndex = CType(resources.GetObject("nudFutureDays.TabIndex"), Integer)
        Me.nudFutureDays.TextAlign = CType(resources.GetObject("nudFutureDays.TextAlign"), System.Windows.Forms.HorizontalAlignment)
        Me.nudFutureDays.ThousandsSeparator = CType(resources.GetObject("nudFutureDays.ThousandsSeparator"), Boolean)
        Me.nudFutureDays.UpDownAlign = CType(resources.GetObject("nudFutureDays.UpDownAlign"), System.Windows.Forms.LeftRightAlignment)
        Me.nudFutureDays.Visible = CType(resources.GetObject("nudFutureDays.Visible"), Boolean)
        '
        'grpFuture
        '
        Me.grpFuture.AccessibleDescription = resources.GetString("grpFuture.AccessibleDescription")
        Me.grpFuture.AccessibleName = resources.GetString("grpFuture.AccessibleName")
        Me.grpFuture.Anchor = CType(resources.GetObject("grpFuture.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.grpFuture.BackgroundImage = CType(resources.GetObject("grpFuture.BackgroundImage"), System.Drawing.Image)
        Me.grpFuture.Controls.Add(Me.label3)
        Me.grpFuture.Controls.Add(Me.nudFutureDays)
        Me.grpFuture.Controls.Add(Me.label2)
        Me.grpFuture.Controls.Add(Me.chkIncludePastAppointments)
        Me.grpFuture.Controls.Add(Me.nudPastDays)
        Me.grpFuture.Controls.Add(Me.chkIncludeRecurringAppointments)
        Me.grpFuture.Dock = CType(resources.GetObject("grpFuture.Dock"), System.Windows.Forms.DockStyle)
        Me.grpFuture.Enabled = CType(resources.GetObject("grpFuture.Enabled"), Boolean)
        Me.grpFuture.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.grpFuture.Font = CType(resources.GetObject("grpFuture.Font"), System.Drawing.Font)
        Me.grpFuture.ImeMode = CType(resources.GetObject("grpFuture.ImeMode"), System.Windows.Forms.ImeMode)
        Me.grpFuture.Location = CType(resources.GetObject("grpFuture.Location"), System.Drawing.Point)
        Me.grpFuture.Name = "grpFuture"
        Me.grpFuture.RightToLeft = CType(resources.GetObject("grpFuture.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.grpFuture.Size = CType(resources.GetObject("grpFuture.Size"), System.Drawing.Size)
        Me.grpFuture.TabIndex = CType(resources.GetObject("grpFuture.TabIndex"), Integer)
        Me.grpFuture.TabStop = False
        Me.grpFuture.Text = resources.GetString("grpFuture.Text")
        Me.grpFuture.Visible = CType(resources.GetObject("grpFuture.Visible"), Boolean)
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
        'chkIncludePastAppointments
        '
        Me.chkIncludePastAppointments.AccessibleDescription = resources.GetString("chkIncludePastAppointments.AccessibleDescription")
        Me.chkIncludePastAppointments.AccessibleName = resources.GetString("chkIncludePastAppointments.AccessibleName")
        Me.chkIncludePastAppointments.Anchor = CType(resources.GetObject("chkIncludePastAppointments.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.chkIncludePastAppointments.Appearance = CType(resources.GetObject("chkIncludePastAppointments.Appearance"), System.Windows.Forms.Appearance)
        Me.chkIncludePastAppointments.BackgroundImage = CType(resources.GetObject("chkIncludePastAppointments.BackgroundImage"), System.Drawing.Image)
        Me.chkIncludePastAppointments.CheckAlign = CType(resources.GetObject("chkIncludePastAppointments.CheckAlign"), System.Drawing.ContentAlignment)
        Me.chkIncludePastAppointments.Checked = True
        Me.chkIncludePastAppointments.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkIncludePastAppointments.Dock = CType(resources.GetObject("chkIncludePastAppointments.Dock"), System.Windows.Forms.DockStyle)
        Me.chkIncludePastAppointments.Enabled = CType(resources.GetObject("chkIncludePastAppointments.Enabled"), Boolean)
        Me.chkIncludePastAppointments.FlatStyle = CType(resources.GetObject("chkIncludePastAppointments.FlatStyle"), System.Windows.Forms.FlatStyle)
        Me.chkIncludePastAppointments.Font = CType(resources.GetObject("chkIncludePastAppointments.Font"), System.Drawing.Font)
        Me.chkIncludePastAppointments.Image = CType(resources.GetObject("chkIncludePastAppointments.Image"), System.Drawing.Image)
        Me.chkIncludePastAppointments.ImageAlign = CType(resources.GetObject("chkIncludePastAppointments.ImageAlign"), System.Drawing.ContentAlignment)
        Me.chkIncludePastAppointments.ImageIndex = CType(resources.GetObject("chkIncludePastAppointments.ImageIndex"), Integer)
        Me.chkIncludePastAppointments.ImeMode = CType(resources.GetObject("chkIncludePastAppointments.ImeMode"), System.Windows.Forms.ImeMode)
        Me.chkIncludePastAppointments.Location = CType(resources.GetObject("chkIncludePastAppointments.Location"), System.Drawing.Point)
        Me.chkIncludePastAppointments.Name = "chkIncludePastAppointments"
        Me.chkIncludePastAppointments.RightToLeft = CType(resources.GetObject("chkIncludePastAppointments.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.chkIncludePastAppointments.Size = CType(resources.GetObject("chkIncludePastAppointments.Size"), System.Drawing.Size)
        Me.chkIncludePastAppointments.TabIndex = CType(resources.GetObject("chkIncludePastAppointments.TabIndex"), Integer)
        Me.chkIncludePastAppointments.Text = resources.GetString("chkIncludePastAppointments.Text")
        Me.chkIncludePastAppointments.TextAlign = CType(resources.GetObject("chkIncludePastAppointments.TextAlign"), System.Drawing.ContentAlignment)
        Me.chkIncludePastAppointments.Visible = CType(resources.GetObject("chkIncludePastAppointments.Visible"), Boolean)
        '
        'nudPastDays
        '
        Me.nudPastDays.AccessibleDescription = resources.GetString("nudPastDays.AccessibleDescription")
        Me.nudPastDays.AccessibleName = resources.GetString("nudPastDays.AccessibleName")
        Me.nudPastDays.Anchor = CType(resources.GetObject("nudPastDays.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.nudPastDays.Dock = CType(resources.GetObject("nudPastDays.Dock"), System.Windows.Forms.DockStyle)
        Me.nudPastDays.Enabled = CType(resources.GetObject("nudPastDays.Enabled"), Boolean)
        Me.nudPastDays.Font = CType(resources.GetObject("nudPastDays.Font"), System.Drawing.Font)
        Me.nudPastDays.ImeMode = CType(resources.GetObject("nudPastDays.ImeMode"), System.Windows.Forms.ImeMode)
        Me.nudPastDays.Location = CType(resources.GetObject("nudPastDays.Location"), System.Drawing.Point)
        Me.nudPastDays.Maximum = New Decimal(New Integer() {365, 0, 0, 0})
        Me.nudPastDays.Name = "nudPastDays"
        Me.nudPastDays.RightToLeft = CType(resources.GetObject("nudPastDays.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.nudPastDays.Size = CType(resources.GetObject("nudPastDays.Size"), System.Drawing.Size)
        Me.nudPastDays.TabIndex = CType(resources.GetObject("nudPastDays.TabIndex"), Integer)
        Me.nudPastDays.TextAlign = CType(resources.GetObject("nudPastDays.TextAlign"), System.Windows.Forms.HorizontalAlignment)
        Me.nudPastDays.ThousandsSeparator = CType(resources.GetObject("nudPastDays.ThousandsSeparator"), Boolean)
        Me.nudPastDays.UpDownAlign = CType(resources.GetObject("nudPastDays.UpDownAlign"), System.Windows.Forms.LeftRightAlignment)
        Me.nudPastDays.Value = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nudPastDays.Visible = CType(resources.GetObject("nudPastDays.Visible"), Boolean)
        '
        'chkIncludeRecurringAppointments
        '
        Me.chkIncludeRecurringAppointments.AccessibleDescription = resources.GetString("chkIncludeRecurringAppointments.AccessibleDescription")
        Me.chkIncludeRecurringAppointments.AccessibleName = resources.GetString("chkIncludeRecurringAppointments.AccessibleName")
        Me.chkIncludeRecurringAppointments.Anchor = CType(resources.GetObject("chkIncludeRecurringAppointments.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.chkIncludeRecurringAppointments.Appearance = CType(resources.GetObject("chkIncludeRecurringAppointments.Appearance"), System.Windows.Forms.Appearance)
        Me.chkIncludeRecurringAppointments.BackgroundImage = CType(resources.GetObject("chkIncludeRecurringAppointments.BackgroundImage"), System.Drawing.Image)
        Me.chkIncludeRecurringAppointments.CheckAlign = CType(resources.GetObject("chkIncludeRecurringAppointments.CheckAlign"), System.Drawing.ContentAlignment)
        Me.chkIncludeRecurringAppointments.Dock = CType(resources.GetObject("chkIncludeRecurringAppointments.Dock"), System.Windows.Forms.DockStyle)
        Me.chkIncludeRecurringAppointments.Enabled = CType(resources.GetObject("chkIncludeRecurringAppointments.Enabled"), Boolean)
        Me.chkIncludeRecurringAppointments.FlatStyle = CType(resources.GetObject("chkIncludeRecurringAppointments.FlatStyle"), System.Windows.Forms.FlatStyle)
        Me.chkIncludeRecurringAppointments.Font = CType(resources.GetObject("chkIncludeRecurringAppointments.Font"), System.Drawing.Font)
        Me.chkIncludeRecurringAppointments.Image = CType(resources.GetObject("chkIncludeRecurringAppointments.Image"), System.Drawing.Image)
        Me.chkIncludeRecurringAppointments.ImageAlign = CType(resources.GetObject("chkIncludeRecurringAppointments.ImageAlign"), System.Drawing.ContentAlignment)
        Me.chkIncludeRecurringAppointments.ImageIndex = CType(resources.GetObject("chkIncludeRecurringAppointments.ImageIndex"), Integer)
        Me.chkIncludeRecurringAppointments.ImeMode = CType(resources.GetObject("chkIncludeRecurringAppointments.ImeMode"), System.Windows.Forms.ImeMode)
        Me.chkIncludeRecurringAppointments.Location = CType(resources.GetObject("chkIncludeRecurringAppointments.Location"), System.Drawing.Point)
        Me.chkIncludeRecurringAppointments.Name = "chkIncludeRecurringAppointments"
        Me.chkIncludeRecurringAppointments.RightToLeft = CType(resources.GetObject("chkIncludeRecurringAppointments.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.chkIncludeRecurringAppointments.Size = CType(resources.GetObject("chkIncludeRecurringAppointments.Size"), System.Drawing.Size)
        Me.chkIncludeRecurringAppointments.TabIndex = CType(resources.GetObject("chkIncludeRecurringAppointments.TabIndex"), Integer)
        Me.chkIncludeRecurringAppointments.Text = resources.GetString("chkIncludeRecurringAppointments.Text")
        Me.chkIncludeRecurringAppointments.TextAlign = CType(resources.GetObject("chkIncludeRecurringAppointments.TextAlign"), System.Drawing.ContentAlignment)
        Me.chkIncludeRecurringAppointments.Visible = CType(resources.GetObject("chkIncludeRecurringAppointments.Visible"), Boolean)
        '
        'chkSingleFiles
        '
        Me.chkSingleFiles.AccessibleDescription = resources.GetString("chkSingleFiles.AccessibleDescription")
        Me.chkSingleFiles.AccessibleName = resources.GetString("chkSingleFiles.AccessibleName")
        Me.chkSingleFiles.Anchor = CType(resources.GetObject("chkSingleFiles.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.chkSingleFiles.Appearance = CType(resources.GetObject("chkSingleFiles.Appearance"), System.Windows.Forms.Appearance)
        Me.chkSingleFiles.BackgroundImage = CType(resources.GetObject("chkSingleFiles.BackgroundImage"), System.Drawing.Image)
        Me.chkSingleFiles.CheckAlign = CType(resources.GetObject("chkSingleFiles.CheckAlign"), System.Drawing.ContentAlignment)
        Me.chkSingleFiles.Dock = CType(resources.GetObject("chkSingleFiles.Dock"), System.Windows.Forms.DockStyle)
        Me.chkSingleFiles.Enabled = CType(resources.GetObject("chkSingleFiles.Enabled"), Boolean)
        Me.chkSingleFiles.FlatStyle = CType(resources.GetObject("chkSingleFiles.FlatStyle"), System.Windows.Forms.FlatStyle)
        Me.chkSingleFiles.Font = CType(resources.GetObject("chkSingleFiles.Font"), System.Drawing.Font)
        Me.chkSingleFiles.Image = CType(resources.GetObject("chkSingleFiles.Image"), System.Drawing.Image)
        Me.chkSingleFiles.ImageAlign = CType(resources.GetObject("chkSingleFiles.ImageAlign"), System.Drawing.ContentAlignment)
        Me.chkSingleFiles.ImageIndex = CType(resources.GetObject("chkSingleFiles.ImageIndex"), Integer)
        Me.chkSingleFiles.ImeMode = CType(resources.GetObject("chkSingleFiles.ImeMode"), System.Windows.Forms.ImeMode)
        Me.chkSingleFiles.Location = CType(resources.GetObject("chkSingleFiles.Location"), System.Drawing.Point)
        Me.chkSingleFiles.Name = "chkSingleFiles"
        Me.chkSingleFiles.RightToLeft = CType(resources.GetObject("chkSingleFiles.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.chkSingleFiles.Size = CType(resources.GetObject("chkSingleFiles.Size"), System.Drawing.Size)
        Me.chkSingleFiles.TabIndex = CType(resources.GetObject("chkSingleFiles.TabIndex"), Integer)
        Me.chkSingleFiles.Text = resources.GetString("chkSingleFiles.Text")
        Me.chkSingleFiles.TextAlign = CType(resources.GetObject("chkSingleFiles.TextAlign"), System.Drawing.ContentAlignment)
        Me.chkSingleFiles.Visible = CType(resources.GetObject("chkSingleFiles.Visible"), Boolean)
        '
        'Settings
        '
        Me.AccessibleDescription = resources.GetString("$this.AccessibleDescription")
        Me.AccessibleName = resources.GetString("$this.AccessibleName")
        Me.AutoScroll = CType(resources.GetObject("$this.AutoScroll"), Boolean)
        Me.AutoScrollMargin = CType(resources.GetObject("$this.AutoScrollMargin"), System.Drawing.Size)
        Me.AutoScrollMinSize = CType(resources.GetObject("$this.AutoScrollMinSize"), System.Drawing.Size)
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.Controls.Add(Me.chkSingleFiles)
        Me.Controls.Add(Me.grpFuture)
        Me.Enabled = CType(resources.GetObject("$this.Enabled"), Boolean)
        Me.Font = CType(resources.GetObject("$this.Font"), System.Drawing.Font)
        Me.ImeMode = CType(resources.GetObject("$this.ImeMode"), System.Windows.Forms.ImeMode)
        Me.Location = CType(resources.GetObject("$this.Location"), System.Drawing.Point)
        Me.Name = "Settings"
        Me.RightToLeft = CType(resources.GetObject("$this.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.Size = CType(resources.GetObject("$this.Size"), System.Drawing.Size)
        CType(Me.nudFutureDays, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpFuture.ResumeLayout(False)
        CType(Me.nudPastDays, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
