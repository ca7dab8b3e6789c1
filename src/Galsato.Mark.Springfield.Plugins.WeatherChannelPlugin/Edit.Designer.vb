Partial Public Class Edit
  Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

  Friend WithEvents txtDescription As System.Windows.Forms.TextBox
  Friend WithEvents label3 As System.Windows.Forms.Label
  Friend WithEvents groupBox1 As System.Windows.Forms.GroupBox
  Friend WithEvents radImperial As System.Windows.Forms.RadioButton
  Friend WithEvents radMetric As System.Windows.Forms.RadioButton
  Friend WithEvents nudDays As System.Windows.Forms.NumericUpDown
  Friend WithEvents label1 As System.Windows.Forms.Label
  Friend WithEvents label15 As System.Windows.Forms.Label
  Friend WithEvents label16 As System.Windows.Forms.Label
  Friend WithEvents btnCancel As System.Windows.Forms.Button
  Friend WithEvents btnOK As System.Windows.Forms.Button
  Friend WithEvents txtCode As System.Windows.Forms.TextBox
  Friend WithEvents label14 As System.Windows.Forms.Label

  Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
    If disposing Then
      If Not (components Is Nothing) Then
        components.Dispose()
      End If
    End If
    MyBase.Dispose(disposing)
  End Sub

  ' Required by the Windows Form Designer
  Private components As System.ComponentModel.IContainer

  ' NOTE: The following procedure is required by the Windows Form Designer
  ' It can be modified using the Windows Form Designer.  
  ' Do not modify it using the code editor.
  <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
    Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Edit))
    Me.txtDescription = New System.Windows.Forms.TextBox()
    Me.label3 = New System.Windows.Forms.Label()
    Me.groupBox1 = New System.Windows.Forms.GroupBox()
    Me.radImperial = New System.Windows.Forms.RadioButton()
    Me.radMetric = New System.Windows.Forms.RadioButton()
    Me.nudDays = New System.Windows.Forms.NumericUpDown()
    Me.label1 = New System.Windows.Forms.Label()
    Me.label15 = New System.Windows.Forms.Label()
    Me.label16 = New System.Windows.Forms.Label()
    Me.btnCancel = New System.Windows.Forms.Button()
    Me.btnOK = New System.Windows.Forms.Button()
    Me.txtCode = New System.Windows.Forms.TextBox()
    Me.label14 = New System.Windows.Forms.Label()
    Me.groupBox1.SuspendLayout()
    CType(Me.nudDays, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout()
    '
    'txtDescription
    '
    Me.txtDescription.AccessibleDescription = resources.GetString("txtDescription.AccessibleDescription")
    Me.txtDescription.AccessibleName = resources.GetString("txtDescription.AccessibleName")
    Me.txtDescription.Anchor = CType(resources.GetObject("txtDescription.Anchor"), System.Windows.Forms.AnchorStyles)
    Me.txtDescription.AutoSize = CType(resources.GetObject("txtDescription.AutoSize"), Boolean)
    Me.txtDescription.BackgroundImage = CType(resources.GetObject("txtDescription.BackgroundImage"), System.Drawing.Image)
    Me.txtDescription.Dock = CType(resources.GetObject("txtDescription.Dock"), System.Windows.Forms.DockStyle)
    Me.txtDescription.Enabled = CType(resources.GetObject("txtDescription.Enabled"), Boolean)
    Me.txtDescription.Font = CType(resources.GetObject("txtDescription.Font"), System.Drawing.Font)
    Me.txtDescription.ImeMode = CType(resources.GetObject("txtDescription.ImeMode"), System.Windows.Forms.ImeMode)
    Me.txtDescription.Location = CType(resources.GetObject("txtDescription.Location"), System.Drawing.Point)
    Me.txtDescription.MaxLength = CType(resources.GetObject("txtDescription.MaxLength"), Integer)
    Me.txtDescription.Multiline = CType(resources.GetObject("txtDescription.Multiline"), Boolean)
    Me.txtDescription.Name = "txtDescription"
    Me.txtDescription.PasswordChar = CType(resources.GetObject("txtDescription.PasswordChar"), Char)
    Me.txtDescription.RightToLeft = CType(resources.GetObject("txtDescription.RightToLeft"), System.Windows.Forms.RightToLeft)
    Me.txtDescription.ScrollBars = CType(resources.GetObject("txtDescription.ScrollBars"), System.Windows.Forms.ScrollBars)
    Me.txtDescription.Size = CType(resources.GetObject("txtDescription.Size"), System.Drawing.Size)
    Me.txtDescription.TabIndex = CType(resources.GetObject("txtDescription.TabIndex"), Integer)
    Me.txtDescription.Text = resources.GetString("txtDescription.Text")
    Me.txtDescription.TextAlign = CType(resources.GetObject("txtDescription.TextAlign"), System.Windows.Forms.HorizontalAlignment)
    Me.txtDescription.Visible = CType(resources.GetObject("txtDescription.Visible"), Boolean)
    Me.txtDescription.WordWrap = CType(resources.GetObject("txtDescription.WordWrap"), Boolean)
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
    'groupBox1
    '
    Me.groupBox1.AccessibleDescription = resources.GetString("groupBox1.AccessibleDescription")
    Me.groupBox1.AccessibleName = resources.GetString("groupBox1.AccessibleName")
    Me.groupBox1.Anchor = CType(resources.GetObject("groupBox1.Anchor"), System.Windows.Forms.AnchorStyles)
    Me.groupBox1.BackgroundImage = CType(resources.GetObject("groupBox1.BackgroundImage"), System.Drawing.Image)
    Me.groupBox1.Controls.Add(Me.radImperial)
    Me.groupBox1.Controls.Add(Me.radMetric)
    Me.groupBox1.Dock = CType(resources.GetObject("groupBox1.Dock"), System.Windows.Forms.DockStyle)
    Me.groupBox1.Enabled = CType(resources.GetObject("groupBox1.Enabled"), Boolean)
    Me.groupBox1.FlatStyle = System.Windows.Forms.FlatStyle.System
    Me.groupBox1.Font = CType(resources.GetObject("groupBox1.Font"), System.Drawing.Font)
    Me.groupBox1.ImeMode = CType(resources.GetObject("groupBox1.ImeMode"), System.Windows.Forms.ImeMode)
    Me.groupBox1.Location = CType(resources.GetObject("groupBox1.Location"), System.Drawing.Point)
    Me.groupBox1.Name = "groupBox1"
    Me.groupBox1.RightToLeft = CType(resources.GetObject("groupBox1.RightToLeft"), System.Windows.Forms.RightToLeft)
    Me.groupBox1.Size = CType(resources.GetObject("groupBox1.Size"), System.Drawing.Size)
    Me.groupBox1.TabIndex = CType(resources.GetObject("groupBox1.TabIndex"), Integer)
    Me.groupBox1.TabStop = False
    Me.groupBox1.Text = resources.GetString("groupBox1.Text")
    Me.groupBox1.Visible = CType(resources.GetObject("groupBox1.Visible"), Boolean)
    '
    'radImperial
    '
    Me.radImperial.AccessibleDescription = resources.GetString("radImperial.AccessibleDescription")
    Me.radImperial.AccessibleName = resources.GetString("radImperial.AccessibleName")
    Me.radImperial.Anchor = CType(resources.GetObject("radImperial.Anchor"), System.Windows.Forms.AnchorStyles)
    Me.radImperial.Appearance = CType(resources.GetObject("radImperial.Appearance"), System.Windows.Forms.Appearance)
    Me.radImperial.BackgroundImage = CType(resources.GetObject("radImperial.BackgroundImage"), System.Drawing.Image)
    Me.radImperial.CheckAlign = CType(resources.GetObject("radImperial.CheckAlign"), System.Drawing.ContentAlignment)
    Me.radImperial.Checked = True
    Me.radImperial.Dock = CType(resources.GetObject("radImperial.Dock"), System.Windows.Forms.DockStyle)
    Me.radImperial.Enabled = CType(resources.GetObject("radImperial.Enabled"), Boolean)
    Me.radImperial.FlatStyle = CType(resources.GetObject("radImperial.FlatStyle"), System.Windows.Forms.FlatStyle)
    Me.radImperial.Font = CType(resources.GetObject("radImperial.Font"), System.Drawing.Font)
    Me.radImperial.Image = CType(resources.GetObject("radImperial.Image"), System.Drawing.Image)
    Me.radImperial.ImageAlign = CType(resources.GetObject("radImperial.ImageAlign"), System.Drawing.ContentAlignment)
    Me.radImperial.ImageIndex = CType(resources.GetObject("radImperial.ImageIndex"), Integer)
    Me.radImperial.ImeMode = CType(resources.GetObject("radImperial.ImeMode"), System.Windows.Forms.ImeMode)
    Me.radImperial.Location = CType(resources.GetObject("radImperial.Location"), System.Drawing.Point)
    Me.radImperial.Name = "radImperial"
    Me.radImperial.RightToLeft = CType(resources.GetObject("radImperial.RightToLeft"), System.Windows.Forms.RightToLeft)
    Me.radImperial.Size = CType(resources.GetObject("radImperial.Size"), System.Drawing.Size)
    Me.radImperial.TabIndex = CType(resources.GetObject("radImperial.TabIndex"), Integer)
    Me.radImperial.TabStop = True
    Me.radImperial.Text = resources.GetString("radImperial.Text")
    Me.radImperial.TextAlign = CType(resources.GetObject("radImperial.TextAlign"), System.Drawing.ContentAlignment)
    Me.radImperial.Visible = CType(resources.GetObject("radImperial.Visible"), Boolean)
    '
    'radMetric
    '
    Me.radMetric.AccessibleDescription = resources.GetString("radMetric.AccessibleDescription")
    Me.radMetric.AccessibleName = resources.GetString("radMetric.AccessibleName")
    Me.radMetric.Anchor = CType(resources.GetObject("radMetric.Anchor"), System.Windows.Forms.AnchorStyles)
    Me.radMetric.Appearance = CType(resources.GetObject("radMetric.Appearance"), System.Windows.Forms.Appearance)
    Me.radMetric.BackgroundImage = CType(resources.GetObject("radMetric.BackgroundImage"), System.Drawing.Image)
    Me.radMetric.CheckAlign = CType(resources.GetObject("radMetric.CheckAlign"), System.Drawing.ContentAlignment)
    Me.radMetric.Dock = CType(resources.GetObject("radMetric.Dock"), System.Windows.Forms.DockStyle)
    Me.radMetric.Enabled = CType(resources.GetObject("radMetric.Enabled"), Boolean)
    Me.radMetric.FlatStyle = CType(resources.GetObject("radMetric.FlatStyle"), System.Windows.Forms.FlatStyle)
    Me.radMetric.Font = CType(resources.GetObject("radMetric.Font"), System.Drawing.Font)
    Me.radMetric.Image = CType(resources.GetObject("radMetric.Image"), System.Drawing.Image)
    Me.radMetric.ImageAlign = CType(resources.GetObject("radMetric.ImageAlign"), System.Drawing.ContentAlignment)
    Me.radMetric.ImageIndex = CType(resources.GetObject("radMetric.ImageIndex"), Integer)
    Me.radMetric.ImeMode = CType(resources.GetObject("radMetric.ImeMode"), System.Windows.Forms.ImeMode)
    Me.radMetric.Location = CType(resources.GetObject("radMetric.Location"), System.Drawing.Point)
    Me.radMetric.Name = "radMetric"
    Me.radMetric.RightToLeft = CType(resources.GetObject("radMetric.RightToLeft"), System.Windows.Forms.RightToLeft)
    Me.radMetric.Size = CType(resources.GetObject("radMetric.Size"), System.Drawing.Size)
    Me.radMetric.TabIndex = CType(resources.GetObject("radMetric.TabIndex"), Integer)
    Me.radMetric.Text = resources.GetString("radMetric.Text")
    Me.radMetric.TextAlign = CType(resources.GetObject("radMetric.TextAlign"), System.Drawing.ContentAlignment)
    Me.radMetric.Visible = CType(resources.GetObject("radMetric.Visible"), Boolean)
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
    Me.nudDays.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
    Me.nudDays.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
    Me.nudDays.Name = "nudDays"
    Me.nudDays.RightToLeft = CType(resources.GetObject("nudDays.RightToLeft"), System.Windows.Forms.RightToLeft)
    Me.nudDays.Size = CType(resources.GetObject("nudDays.Size"), System.Drawing.Size)
    Me.nudDays.TabIndex = CType(resources.GetObject("nudDays.TabIndex"), Integer)
    Me.nudDays.TextAlign = CType(resources.GetObject("nudDays.TextAlign"), System.Windows.Forms.HorizontalAlignment)
    Me.nudDays.ThousandsSeparator = CType(resources.GetObject("nudDays.ThousandsSeparator"), Boolean)
    Me.nudDays.UpDownAlign = CType(resources.GetObject("nudDays.UpDownAlign"), System.Windows.Forms.LeftRightAlignment)
    Me.nudDays.Value = New Decimal(New Integer() {3, 0, 0, 0})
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
    'label15
    '
    Me.label15.AccessibleDescription = resources.GetString("label15.AccessibleDescription")
    Me.label15.AccessibleName = resources.GetString("label15.AccessibleName")
    Me.label15.Anchor = CType(resources.GetObject("label15.Anchor"), System.Windows.Forms.AnchorStyles)
    Me.label15.AutoSize = CType(resources.GetObject("label15.AutoSize"), Boolean)
    Me.label15.Dock = CType(resources.GetObject("label15.Dock"), System.Windows.Forms.DockStyle)
    Me.label15.Enabled = CType(resources.GetObject("label15.Enabled"), Boolean)
    Me.label15.Font = CType(resources.GetObject("label15.Font"), System.Drawing.Font)
    Me.label15.Image = CType(resources.GetObject("label15.Image"), System.Drawing.Image)
    Me.label15.ImageAlign = CType(resources.GetObject("label15.ImageAlign"), System.Drawing.ContentAlignment)
    Me.label15.ImageIndex = CType(resources.GetObject("label15.ImageIndex"), Integer)
    Me.label15.ImeMode = CType(resources.GetObject("label15.ImeMode"), System.Windows.Forms.ImeMode)
    Me.label15.Location = CType(resources.GetObject("label15.Location"), System.Drawing.Point)
    Me.label15.Name = "label15"
    Me.label15.RightToLeft = CType(resources.GetObject("label15.RightToLeft"), System.Windows.Forms.RightToLeft)
    Me.label15.Size = CType(resources.GetObject("label15.Size"), System.Drawing.Size)
    Me.label15.TabIndex = CType(resources.GetObject("label15.TabIndex"), Integer)
    Me.label15.Text = resources.GetString("label15.Text")
    Me.label15.TextAlign = CType(resources.GetObject("label15.TextAlign"), System.Drawing.ContentAlignment)
    Me.label15.Visible = CType(resources.GetObject("label15.Visible"), Boolean)
    '
    'label16
    '
    Me.label16.AccessibleDescription = resources.GetString("label16.AccessibleDescription")
    Me.label16.AccessibleName = resources.GetString("label16.AccessibleName")
    Me.label16.Anchor = CType(resources.GetObject("label16.Anchor"), System.Windows.Forms.AnchorStyles)
    Me.label16.AutoSize = CType(resources.GetObject("label16.AutoSize"), Boolean)
    Me.label16.Dock = CType(resources.GetObject("label16.Dock"), System.Windows.Forms.DockStyle)
    Me.label16.Enabled = CType(resources.GetObject("label16.Enabled"), Boolean)
    Me.label16.Font = CType(resources.GetObject("label16.Font"), System.Drawing.Font)
    Me.label16.Image = CType(resources.GetObject("label16.Image"), System.Drawing.Image)
    Me.label16.ImageAlign = CType(resources.GetObject("label16.ImageAlign"), System.Drawing.ContentAlignment)
    Me.label16.ImageIndex = CType(resources.GetObject("label16.ImageIndex"), Integer)
    Me.label16.ImeMode = CType(resources.GetObject("label16.ImeMode"), System.Windows.Forms.ImeMode)
    Me.label16.Location = CType(resources.GetObject("label16.Location"), System.Drawing.Point)
    Me.label16.Name = "label16"
    Me.label16.RightToLeft = CType(resources.GetObject("label16.RightToLeft"), System.Windows.Forms.RightToLeft)
    Me.label16.Size = CType(resources.GetObject("label16.Size"), System.Drawing.Size)
    Me.label16.TabIndex = CType(resources.GetObject("label16.TabIndex"), Integer)
    Me.label16.Text = resources.GetString("label16.Text")
    Me.label16.TextAlign = CType(resources.GetObject("label16.TextAlign"), System.Drawing.ContentAlignment)
    Me.label16.Visible = CType(resources.GetObject("label16.Visible"), Boolean)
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
    'txtCode
    '
    Me.txtCode.AccessibleDescription = resources.GetString("txtCode.AccessibleDescription")
    Me.txtCode.AccessibleName = resources.GetString("txtCode.AccessibleName")
    Me.txtCode.Anchor = CType(resources.GetObject("txtCode.Anchor"), System.Windows.Forms.AnchorStyles)
    Me.txtCode.AutoSize = CType(resources.GetObject("txtCode.AutoSize"), Boolean)
    Me.txtCode.BackgroundImage = CType(resources.GetObject("txtCode.BackgroundImage"), System.Drawing.Image)
    Me.txtCode.Dock = CType(resources.GetObject("txtCode.Dock"), System.Windows.Forms.DockStyle)
    Me.txtCode.Enabled = CType(resources.GetObject("txtCode.Enabled"), Boolean)
    Me.txtCode.Font = CType(resources.GetObject("txtCode.Font"), System.Drawing.Font)
    Me.txtCode.ImeMode = CType(resources.GetObject("txtCode.ImeMode"), System.Windows.Forms.ImeMode)
    Me.txtCode.Location = CType(resources.GetObject("txtCode.Location"), System.Drawing.Point)
    Me.txtCode.MaxLength = CType(resources.GetObject("txtCode.MaxLength"), Integer)
    Me.txtCode.Multiline = CType(resources.GetObject("txtCode.Multiline"), Boolean)
    Me.txtCode.Name = "txtCode"
    Me.txtCode.PasswordChar = CType(resources.GetObject("txtCode.PasswordChar"), Char)
    Me.txtCode.RightToLeft = CType(resources.GetObject("txtCode.RightToLeft"), System.Windows.Forms.RightToLeft)
    Me.txtCode.ScrollBars = CType(resources.GetObject("txtCode.ScrollBars"), System.Windows.Forms.ScrollBars)
    Me.txtCode.Size = CType(resources.GetObject("txtCode.Size"), System.Drawing.Size)
    Me.txtCode.TabIndex = CType(resources.GetObject("txtCode.TabIndex"), Integer)
    Me.txtCode.Text = resources.GetString("txtCode.Text")
    Me.txtCode.TextAlign = CType(resources.GetObject("txtCode.TextAlign"), System.Windows.Forms.HorizontalAlignment)
    Me.txtCode.Visible = CType(resources.GetObject("txtCode.Visible"), Boolean)
    Me.txtCode.WordWrap = CType(resources.GetObject("txtCode.WordWrap"), Boolean)
    '
    'label14
    '
    Me.label14.AccessibleDescription = resources.GetString("label14.AccessibleDescription")
    Me.label14.AccessibleName = resources.GetString("label14.AccessibleName")
    Me.label14.Anchor = CType(resources.GetObject("label14.Anchor"), System.Windows.Forms.AnchorStyles)
    Me.label14.AutoSize = CType(resources.GetObject("label14.AutoSize"), Boolean)
    Me.label14.Dock = CType(resources.GetObject("label14.Dock"), System.Windows.Forms.DockStyle)
    Me.label14.Enabled = CType(resources.GetObject("label14.Enabled"), Boolean)
    Me.label14.Font = CType(resources.GetObject("label14.Font"), System.Drawing.Font)
    Me.label14.Image = CType(resources.GetObject("label14.Image"), System.Drawing.Image)
    Me.label14.ImageAlign = CType(resources.GetObject("label14.ImageAlign"), System.Drawing.ContentAlignment)
    Me.label14.ImageIndex = CType(resources.GetObject("label14.ImageIndex"), Integer)
    Me.label14.ImeMode = CType(resources.GetObject("label14.ImeMode"), System.Windows.Forms.ImeMode)
    Me.label14.Location = CType(resources.GetObject("label14.Location"), System.Drawing.Point)
    Me.label14.Name = "label14"
    Me.label14.RightToLeft = CType(resources.GetObject("label14.RightToLeft"), System.Windows.Forms.RightToLeft)
    Me.label14.Size = CType(resources.GetObject("label14.Size"), System.Drawing.Size)
    Me.label14.TabIndex = CType(resources.GetObject("label14.TabIndex"), Integer)
    Me.label14.Text = resources.GetString("label14.Text")
    Me.label14.TextAlign = CType(resources.GetObject("label14.TextAlign"), System.Drawing.ContentAlignment)
    Me.label14.Visible = CType(resources.GetObject("label14.Visible"), Boolean)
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
    Me.Controls.Add(Me.txtDescription)
    Me.Controls.Add(Me.label3)
    Me.Controls.Add(Me.groupBox1)
    Me.Controls.Add(Me.nudDays)
    Me.Controls.Add(Me.label1)
    Me.Controls.Add(Me.label15)
    Me.Controls.Add(Me.label16)
    Me.Controls.Add(Me.btnCancel)
    Me.Controls.Add(Me.btnOK)
    Me.Controls.Add(Me.txtCode)
    Me.Controls.Add(Me.label14)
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
    Me.groupBox1.ResumeLayout(False)
    CType(Me.nudDays, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)

  End Sub

#End Region

End Class
