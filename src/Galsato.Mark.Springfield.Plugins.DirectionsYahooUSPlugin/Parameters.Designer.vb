Partial Public Class Parameters
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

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
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents radFromUSA As System.Windows.Forms.RadioButton
    Friend WithEvents radFromCAN As System.Windows.Forms.RadioButton
    Friend WithEvents txtFromAddress As System.Windows.Forms.TextBox
    Friend WithEvents txtFromCSZ As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents txtToCSZ As System.Windows.Forms.TextBox
    Friend WithEvents txtToAddress As System.Windows.Forms.TextBox
    Friend WithEvents radToUSA As System.Windows.Forms.RadioButton
    Friend WithEvents radToCanada As System.Windows.Forms.RadioButton
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtDescription As System.Windows.Forms.TextBox
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Parameters))
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.txtFromCSZ = New System.Windows.Forms.TextBox
        Me.txtFromAddress = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.radFromUSA = New System.Windows.Forms.RadioButton
        Me.radFromCAN = New System.Windows.Forms.RadioButton
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.txtToCSZ = New System.Windows.Forms.TextBox
        Me.txtToAddress = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.radToUSA = New System.Windows.Forms.RadioButton
        Me.radToCanada = New System.Windows.Forms.RadioButton
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtDescription = New System.Windows.Forms.TextBox
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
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
        'GroupBox1
        '
        Me.GroupBox1.AccessibleDescription = resources.GetString("GroupBox1.AccessibleDescription")
        Me.GroupBox1.AccessibleName = resources.GetString("GroupBox1.AccessibleName")
        Me.GroupBox1.Anchor = CType(resources.GetObject("GroupBox1.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.BackgroundImage = CType(resources.GetObject("GroupBox1.BackgroundImage"), System.Drawing.Image)
        Me.GroupBox1.Controls.Add(Me.txtFromCSZ)
        Me.GroupBox1.Controls.Add(Me.txtFromAddress)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.radFromUSA)
        Me.GroupBox1.Controls.Add(Me.radFromCAN)
        Me.GroupBox1.Dock = CType(resources.GetObject("GroupBox1.Dock"), System.Windows.Forms.DockStyle)
        Me.GroupBox1.Enabled = CType(resources.GetObject("GroupBox1.Enabled"), Boolean)
        Me.GroupBox1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox1.Font = CType(resources.GetObject("GroupBox1.Font"), System.Drawing.Font)
        Me.GroupBox1.ImeMode = CType(resources.GetObject("GroupBox1.ImeMode"), System.Windows.Forms.ImeMode)
        Me.GroupBox1.Location = CType(resources.GetObject("GroupBox1.Location"), System.Drawing.Point)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.RightToLeft = CType(resources.GetObject("GroupBox1.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.GroupBox1.Size = CType(resources.GetObject("GroupBox1.Size"), System.Drawing.Size)
        Me.GroupBox1.TabIndex = CType(resources.GetObject("GroupBox1.TabIndex"), Integer)
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = resources.GetString("GroupBox1.Text")
        Me.GroupBox1.Visible = CType(resources.GetObject("GroupBox1.Visible"), Boolean)
        '
        'txtFromCSZ
        '
        Me.txtFromCSZ.AccessibleDescription = resources.GetString("txtFromCSZ.AccessibleDescription")
        Me.txtFromCSZ.AccessibleName = resources.GetString("txtFromCSZ.AccessibleName")
        Me.txtFromCSZ.Anchor = CType(resources.GetObject("txtFromCSZ.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.txtFromCSZ.AutoSize = CType(resources.GetObject("txtFromCSZ.AutoSize"), Boolean)
        Me.txtFromCSZ.BackgroundImage = CType(resources.GetObject("txtFromCSZ.BackgroundImage"), System.Drawing.Image)
        Me.txtFromCSZ.Dock = CType(resources.GetObject("txtFromCSZ.Dock"), System.Windows.Forms.DockStyle)
        Me.txtFromCSZ.Enabled = CType(resources.GetObject("txtFromCSZ.Enabled"), Boolean)
        Me.txtFromCSZ.Font = CType(resources.GetObject("txtFromCSZ.Font"), System.Drawing.Font)
        Me.txtFromCSZ.ImeMode = CType(resources.GetObject("txtFromCSZ.ImeMode"), System.Windows.Forms.ImeMode)
        Me.txtFromCSZ.Location = CType(resources.GetObject("txtFromCSZ.Location"), System.Drawing.Point)
        Me.txtFromCSZ.MaxLength = CType(resources.GetObject("txtFromCSZ.MaxLength"), Integer)
        Me.txtFromCSZ.Multiline = CType(resources.GetObject("txtFromCSZ.Multiline"), Boolean)
        Me.txtFromCSZ.Name = "txtFromCSZ"
        Me.txtFromCSZ.PasswordChar = CType(resources.GetObject("txtFromCSZ.PasswordChar"), Char)
        Me.txtFromCSZ.RightToLeft = CType(resources.GetObject("txtFromCSZ.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.txtFromCSZ.ScrollBars = CType(resources.GetObject("txtFromCSZ.ScrollBars"), System.Windows.Forms.ScrollBars)
        Me.txtFromCSZ.Size = CType(resources.GetObject("txtFromCSZ.Size"), System.Drawing.Size)
        Me.txtFromCSZ.TabIndex = CType(resources.GetObject("txtFromCSZ.TabIndex"), Integer)
        Me.txtFromCSZ.Text = resources.GetString("txtFromCSZ.Text")
        Me.txtFromCSZ.TextAlign = CType(resources.GetObject("txtFromCSZ.TextAlign"), System.Windows.Forms.HorizontalAlignment)
        Me.txtFromCSZ.Visible = CType(resources.GetObject("txtFromCSZ.Visible"), Boolean)
        Me.txtFromCSZ.WordWrap = CType(resources.GetObject("txtFromCSZ.WordWrap"), Boolean)
        '
        'txtFromAddress
        '
        Me.txtFromAddress.AccessibleDescription = resources.GetString("txtFromAddress.AccessibleDescription")
        Me.txtFromAddress.AccessibleName = resources.GetString("txtFromAddress.AccessibleName")
        Me.txtFromAddress.Anchor = CType(resources.GetObject("txtFromAddress.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.txtFromAddress.AutoSize = CType(resources.GetObject("txtFromAddress.AutoSize"), Boolean)
        Me.txtFromAddress.BackgroundImage = CType(resources.GetObject("txtFromAddress.BackgroundImage"), System.Drawing.Image)
        Me.txtFromAddress.Dock = CType(resources.GetObject("txtFromAddress.Dock"), System.Windows.Forms.DockStyle)
        Me.txtFromAddress.Enabled = CType(resources.GetObject("txtFromAddress.Enabled"), Boolean)
        Me.txtFromAddress.Font = CType(resources.GetObject("txtFromAddress.Font"), System.Drawing.Font)
        Me.txtFromAddress.ImeMode = CType(resources.GetObject("txtFromAddress.ImeMode"), System.Windows.Forms.ImeMode)
        Me.txtFromAddress.Location = CType(resources.GetObject("txtFromAddress.Location"), System.Drawing.Point)
        Me.txtFromAddress.MaxLength = CType(resources.GetObject("txtFromAddress.MaxLength"), Integer)
        Me.txtFromAddress.Multiline = CType(resources.GetObject("txtFromAddress.Multiline"), Boolean)
        Me.txtFromAddress.Name = "txtFromAddress"
        Me.txtFromAddress.PasswordChar = CType(resources.GetObject("txtFromAddress.PasswordChar"), Char)
        Me.txtFromAddress.RightToLeft = CType(resources.GetObject("txtFromAddress.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.txtFromAddress.ScrollBars = CType(resources.GetObject("txtFromAddress.ScrollBars"), System.Windows.Forms.ScrollBars)
        Me.txtFromAddress.Size = CType(resources.GetObject("txtFromAddress.Size"), System.Drawing.Size)
        Me.txtFromAddress.TabIndex = CType(resources.GetObject("txtFromAddress.TabIndex"), Integer)
        Me.txtFromAddress.Text = resources.GetString("txtFromAddress.Text")
        Me.txtFromAddress.TextAlign = CType(resources.GetObject("txtFromAddress.TextAlign"), System.Windows.Forms.HorizontalAlignment)
        Me.txtFromAddress.Visible = CType(resources.GetObject("txtFromAddress.Visible"), Boolean)
        Me.txtFromAddress.WordWrap = CType(resources.GetObject("txtFromAddress.WordWrap"), Boolean)
        '
        'Label2
        '
        Me.Label2.AccessibleDescription = resources.GetString("Label2.AccessibleDescription")
        Me.Label2.AccessibleName = resources.GetString("Label2.AccessibleName")
        Me.Label2.Anchor = CType(resources.GetObject("Label2.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = CType(resources.GetObject("Label2.AutoSize"), Boolean)
        Me.Label2.Dock = CType(resources.GetObject("Label2.Dock"), System.Windows.Forms.DockStyle)
        Me.Label2.Enabled = CType(resources.GetObject("Label2.Enabled"), Boolean)
        Me.Label2.Font = CType(resources.GetObject("Label2.Font"), System.Drawing.Font)
        Me.Label2.Image = CType(resources.GetObject("Label2.Image"), System.Drawing.Image)
        Me.Label2.ImageAlign = CType(resources.GetObject("Label2.ImageAlign"), System.Drawing.ContentAlignment)
        Me.Label2.ImageIndex = CType(resources.GetObject("Label2.ImageIndex"), Integer)
        Me.Label2.ImeMode = CType(resources.GetObject("Label2.ImeMode"), System.Windows.Forms.ImeMode)
        Me.Label2.Location = CType(resources.GetObject("Label2.Location"), System.Drawing.Point)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = CType(resources.GetObject("Label2.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.Label2.Size = CType(resources.GetObject("Label2.Size"), System.Drawing.Size)
        Me.Label2.TabIndex = CType(resources.GetObject("Label2.TabIndex"), Integer)
        Me.Label2.Text = resources.GetString("Label2.Text")
        Me.Label2.TextAlign = CType(resources.GetObject("Label2.TextAlign"), System.Drawing.ContentAlignment)
        Me.Label2.Visible = CType(resources.GetObject("Label2.Visible"), Boolean)
        '
        'radFromUSA
        '
        Me.radFromUSA.AccessibleDescription = resources.GetString("radFromUSA.AccessibleDescription")
        Me.radFromUSA.AccessibleName = resources.GetString("radFromUSA.AccessibleName")
        Me.radFromUSA.Anchor = CType(resources.GetObject("radFromUSA.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.radFromUSA.Appearance = CType(resources.GetObject("radFromUSA.Appearance"), System.Windows.Forms.Appearance)
        Me.radFromUSA.BackgroundImage = CType(resources.GetObject("radFromUSA.BackgroundImage"), System.Drawing.Image)
        Me.radFromUSA.CheckAlign = CType(resources.GetObject("radFromUSA.CheckAlign"), System.Drawing.ContentAlignment)
        Me.radFromUSA.Dock = CType(resources.GetObject("radFromUSA.Dock"), System.Windows.Forms.DockStyle)
        Me.radFromUSA.Enabled = CType(resources.GetObject("radFromUSA.Enabled"), Boolean)
        Me.radFromUSA.FlatStyle = CType(resources.GetObject("radFromUSA.FlatStyle"), System.Windows.Forms.FlatStyle)
        Me.radFromUSA.Font = CType(resources.GetObject("radFromUSA.Font"), System.Drawing.Font)
        Me.radFromUSA.Image = CType(resources.GetObject("radFromUSA.Image"), System.Drawing.Image)
        Me.radFromUSA.ImageAlign = CType(resources.GetObject("radFromUSA.ImageAlign"), System.Drawing.ContentAlignment)
        Me.radFromUSA.ImageIndex = CType(resources.GetObject("radFromUSA.ImageIndex"), Integer)
        Me.radFromUSA.ImeMode = CType(resources.GetObject("radFromUSA.ImeMode"), System.Windows.Forms.ImeMode)
        Me.radFromUSA.Location = CType(resources.GetObject("radFromUSA.Location"), System.Drawing.Point)
        Me.radFromUSA.Name = "radFromUSA"
        Me.radFromUSA.RightToLeft = CType(resources.GetObject("radFromUSA.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.radFromUSA.Size = CType(resources.GetObject("radFromUSA.Size"), System.Drawing.Size)
        Me.radFromUSA.TabIndex = CType(resources.GetObject("radFromUSA.TabIndex"), Integer)
        Me.radFromUSA.Text = resources.GetString("radFromUSA.Text")
        Me.radFromUSA.TextAlign = CType(resources.GetObject("radFromUSA.TextAlign"), System.Drawing.ContentAlignment)
        Me.radFromUSA.Visible = CType(resources.GetObject("radFromUSA.Visible"), Boolean)
        '
        'radFromCAN
        '
        Me.radFromCAN.AccessibleDescription = resources.GetString("radFromCAN.AccessibleDescription")
        Me.radFromCAN.AccessibleName = resources.GetString("radFromCAN.AccessibleName")
        Me.radFromCAN.Anchor = CType(resources.GetObject("radFromCAN.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.radFromCAN.Appearance = CType(resources.GetObject("radFromCAN.Appearance"), System.Windows.Forms.Appearance)
        Me.radFromCAN.BackgroundImage = CType(resources.GetObject("radFromCAN.BackgroundImage"), System.Drawing.Image)
        Me.radFromCAN.CheckAlign = CType(resources.GetObject("radFromCAN.CheckAlign"), System.Drawing.ContentAlignment)
        Me.radFromCAN.Dock = CType(resources.GetObject("radFromCAN.Dock"), System.Windows.Forms.DockStyle)
        Me.radFromCAN.Enabled = CType(resources.GetObject("radFromCAN.Enabled"), Boolean)
        Me.radFromCAN.FlatStyle = CType(resources.GetObject("radFromCAN.FlatStyle"), System.Windows.Forms.FlatStyle)
        Me.radFromCAN.Font = CType(resources.GetObject("radFromCAN.Font"), System.Drawing.Font)
        Me.radFromCAN.Image = CType(resources.GetObject("radFromCAN.Image"), System.Drawing.Image)
        Me.radFromCAN.ImageAlign = CType(resources.GetObject("radFromCAN.ImageAlign"), System.Drawing.ContentAlignment)
        Me.radFromCAN.ImageIndex = CType(resources.GetObject("radFromCAN.ImageIndex"), Integer)
        Me.radFromCAN.ImeMode = CType(resources.GetObject("radFromCAN.ImeMode"), System.Windows.Forms.ImeMode)
        Me.radFromCAN.Location = CType(resources.GetObject("radFromCAN.Location"), System.Drawing.Point)
        Me.radFromCAN.Name = "radFromCAN"
        Me.radFromCAN.RightToLeft = CType(resources.GetObject("radFromCAN.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.radFromCAN.Size = CType(resources.GetObject("radFromCAN.Size"), System.Drawing.Size)
        Me.radFromCAN.TabIndex = CType(resources.GetObject("radFromCAN.TabIndex"), Integer)
        Me.radFromCAN.Text = resources.GetString("radFromCAN.Text")
        Me.radFromCAN.TextAlign = CType(resources.GetObject("radFromCAN.TextAlign"), System.Drawing.ContentAlignment)
        Me.radFromCAN.Visible = CType(resources.GetObject("radFromCAN.Visible"), Boolean)
        '
        'GroupBox3
        '
        Me.GroupBox3.AccessibleDescription = resources.GetString("GroupBox3.AccessibleDescription")
        Me.GroupBox3.AccessibleName = resources.GetString("GroupBox3.AccessibleName")
        Me.GroupBox3.Anchor = CType(resources.GetObject("GroupBox3.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.GroupBox3.BackgroundImage = CType(resources.GetObject("GroupBox3.BackgroundImage"), System.Drawing.Image)
        Me.GroupBox3.Controls.Add(Me.txtToCSZ)
        Me.GroupBox3.Controls.Add(Me.txtToAddress)
        Me.GroupBox3.Controls.Add(Me.Label3)
        Me.GroupBox3.Controls.Add(Me.Label4)
        Me.GroupBox3.Controls.Add(Me.radToUSA)
        Me.GroupBox3.Controls.Add(Me.radToCanada)
        Me.GroupBox3.Dock = CType(resources.GetObject("GroupBox3.Dock"), System.Windows.Forms.DockStyle)
        Me.GroupBox3.Enabled = CType(resources.GetObject("GroupBox3.Enabled"), Boolean)
        Me.GroupBox3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox3.Font = CType(resources.GetObject("GroupBox3.Font"), System.Drawing.Font)
        Me.GroupBox3.ImeMode = CType(resources.GetObject("GroupBox3.ImeMode"), System.Windows.Forms.ImeMode)
        Me.GroupBox3.Location = CType(resources.GetObject("GroupBox3.Location"), System.Drawing.Point)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.RightToLeft = CType(resources.GetObject("GroupBox3.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.GroupBox3.Size = CType(resources.GetObject("GroupBox3.Size"), System.Drawing.Size)
        Me.GroupBox3.TabIndex = CType(resources.GetObject("GroupBox3.TabIndex"), Integer)
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = resources.GetString("GroupBox3.Text")
        Me.GroupBox3.Visible = CType(resources.GetObject("GroupBox3.Visible"), Boolean)
        '
        'txtToCSZ
        '
        Me.txtToCSZ.AccessibleDescription = resources.GetString("txtToCSZ.AccessibleDescription")
        Me.txtToCSZ.AccessibleName = resources.GetString("txtToCSZ.AccessibleName")
        Me.txtToCSZ.Anchor = CType(resources.GetObject("txtToCSZ.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.txtToCSZ.AutoSize = CType(resources.GetObject("txtToCSZ.AutoSize"), Boolean)
        Me.txtToCSZ.BackgroundImage = CType(resources.GetObject("txtToCSZ.BackgroundImage"), System.Drawing.Image)
        Me.txtToCSZ.Dock = CType(resources.GetObject("txtToCSZ.Dock"), System.Windows.Forms.DockStyle)
        Me.txtToCSZ.Enabled = CType(resources.GetObject("txtToCSZ.Enabled"), Boolean)
        Me.txtToCSZ.Font = CType(resources.GetObject("txtToCSZ.Font"), System.Drawing.Font)
        Me.txtToCSZ.ImeMode = CType(resources.GetObject("txtToCSZ.ImeMode"), System.Windows.Forms.ImeMode)
        Me.txtToCSZ.Location = CType(resources.GetObject("txtToCSZ.Location"), System.Drawing.Point)
        Me.txtToCSZ.MaxLength = CType(resources.GetObject("txtToCSZ.MaxLength"), Integer)
        Me.txtToCSZ.Multiline = CType(resources.GetObject("txtToCSZ.Multiline"), Boolean)
        Me.txtToCSZ.Name = "txtToCSZ"
        Me.txtToCSZ.PasswordChar = CType(resources.GetObject("txtToCSZ.PasswordChar"), Char)
        Me.txtToCSZ.RightToLeft = CType(resources.GetObject("txtToCSZ.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.txtToCSZ.ScrollBars = CType(resources.GetObject("txtToCSZ.ScrollBars"), System.Windows.Forms.ScrollBars)
        Me.txtToCSZ.Size = CType(resources.GetObject("txtToCSZ.Size"), System.Drawing.Size)
        Me.txtToCSZ.TabIndex = CType(resources.GetObject("txtToCSZ.TabIndex"), Integer)
        Me.txtToCSZ.Text = resources.GetString("txtToCSZ.Text")
        Me.txtToCSZ.TextAlign = CType(resources.GetObject("txtToCSZ.TextAlign"), System.Windows.Forms.HorizontalAlignment)
        Me.txtToCSZ.Visible = CType(resources.GetObject("txtToCSZ.Visible"), Boolean)
        Me.txtToCSZ.WordWrap = CType(resources.GetObject("txtToCSZ.WordWrap"), Boolean)
        '
        'txtToAddress
        '
        Me.txtToAddress.AccessibleDescription = resources.GetString("txtToAddress.AccessibleDescription")
        Me.txtToAddress.AccessibleName = resources.GetString("txtToAddress.AccessibleName")
        Me.txtToAddress.Anchor = CType(resources.GetObject("txtToAddress.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.txtToAddress.AutoSize = CType(resources.GetObject("txtToAddress.AutoSize"), Boolean)
        Me.txtToAddress.BackgroundImage = CType(resources.GetObject("txtToAddress.BackgroundImage"), System.Drawing.Image)
        Me.txtToAddress.Dock = CType(resources.GetObject("txtToAddress.Dock"), System.Windows.Forms.DockStyle)
        Me.txtToAddress.Enabled = CType(resources.GetObject("txtToAddress.Enabled"), Boolean)
        Me.txtToAddress.Font = CType(resources.GetObject("txtToAddress.Font"), System.Drawing.Font)
        Me.txtToAddress.ImeMode = CType(resources.GetObject("txtToAddress.ImeMode"), System.Windows.Forms.ImeMode)
        Me.txtToAddress.Location = CType(resources.GetObject("txtToAddress.Location"), System.Drawing.Point)
        Me.txtToAddress.MaxLength = CType(resources.GetObject("txtToAddress.MaxLength"), Integer)
        Me.txtToAddress.Multiline = CType(resources.GetObject("txtToAddress.Multiline"), Boolean)
        Me.txtToAddress.Name = "txtToAddress"
        Me.txtToAddress.PasswordChar = CType(resources.GetObject("txtToAddress.PasswordChar"), Char)
        Me.txtToAddress.RightToLeft = CType(resources.GetObject("txtToAddress.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.txtToAddress.ScrollBars = CType(resources.GetObject("txtToAddress.ScrollBars"), System.Windows.Forms.ScrollBars)
        Me.txtToAddress.Size = CType(resources.GetObject("txtToAddress.Size"), System.Drawing.Size)
        Me.txtToAddress.TabIndex = CType(resources.GetObject("txtToAddress.TabIndex"), Integer)
        Me.txtToAddress.Text = resources.GetString("txtToAddress.Text")
        Me.txtToAddress.TextAlign = CType(resources.GetObject("txtToAddress.TextAlign"), System.Windows.Forms.HorizontalAlignment)
        Me.txtToAddress.Visible = CType(resources.GetObject("txtToAddress.Visible"), Boolean)
        Me.txtToAddress.WordWrap = CType(resources.GetObject("txtToAddress.WordWrap"), Boolean)
        '
        'Label3
        '
        Me.Label3.AccessibleDescription = resources.GetString("Label3.AccessibleDescription")
        Me.Label3.AccessibleName = resources.GetString("Label3.AccessibleName")
        Me.Label3.Anchor = CType(resources.GetObject("Label3.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = CType(resources.GetObject("Label3.AutoSize"), Boolean)
        Me.Label3.Dock = CType(resources.GetObject("Label3.Dock"), System.Windows.Forms.DockStyle)
        Me.Label3.Enabled = CType(resources.GetObject("Label3.Enabled"), Boolean)
        Me.Label3.Font = CType(resources.GetObject("Label3.Font"), System.Drawing.Font)
        Me.Label3.Image = CType(resources.GetObject("Label3.Image"), System.Drawing.Image)
        Me.Label3.ImageAlign = CType(resources.GetObject("Label3.ImageAlign"), System.Drawing.ContentAlignment)
        Me.Label3.ImageIndex = CType(resources.GetObject("Label3.ImageIndex"), Integer)
        Me.Label3.ImeMode = CType(resources.GetObject("Label3.ImeMode"), System.Windows.Forms.ImeMode)
        Me.Label3.Location = CType(resources.GetObject("Label3.Location"), System.Drawing.Point)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = CType(resources.GetObject("Label3.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.Label3.Size = CType(resources.GetObject("Label3.Size"), System.Drawing.Size)
        Me.Label3.TabIndex = CType(resources.GetObject("Label3.TabIndex"), Integer)
        Me.Label3.Text = resources.GetString("Label3.Text")
        Me.Label3.TextAlign = CType(resources.GetObject("Label3.TextAlign"), System.Drawing.ContentAlignment)
        Me.Label3.Visible = CType(resources.GetObject("Label3.Visible"), Boolean)
        '
        'Label4
        '
        Me.Label4.AccessibleDescription = resources.GetString("Label4.AccessibleDescription")
        Me.Label4.AccessibleName = resources.GetString("Label4.AccessibleName")
        Me.Label4.Anchor = CType(resources.GetObject("Label4.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = CType(resources.GetObject("Label4.AutoSize"), Boolean)
        Me.Label4.Dock = CType(resources.GetObject("Label4.Dock"), System.Windows.Forms.DockStyle)
        Me.Label4.Enabled = CType(resources.GetObject("Label4.Enabled"), Boolean)
        Me.Label4.Font = CType(resources.GetObject("Label4.Font"), System.Drawing.Font)
        Me.Label4.Image = CType(resources.GetObject("Label4.Image"), System.Drawing.Image)
        Me.Label4.ImageAlign = CType(resources.GetObject("Label4.ImageAlign"), System.Drawing.ContentAlignment)
        Me.Label4.ImageIndex = CType(resources.GetObject("Label4.ImageIndex"), Integer)
        Me.Label4.ImeMode = CType(resources.GetObject("Label4.ImeMode"), System.Windows.Forms.ImeMode)
        Me.Label4.Location = CType(resources.GetObject("Label4.Location"), System.Drawing.Point)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = CType(resources.GetObject("Label4.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.Label4.Size = CType(resources.GetObject("Label4.Size"), System.Drawing.Size)
        Me.Label4.TabIndex = CType(resources.GetObject("Label4.TabIndex"), Integer)
        Me.Label4.Text = resources.GetString("Label4.Text")
        Me.Label4.TextAlign = CType(resources.GetObject("Label4.TextAlign"), System.Drawing.ContentAlignment)
        Me.Label4.Visible = CType(resources.GetObject("Label4.Visible"), Boolean)
        '
        'radToUSA
        '
        Me.radToUSA.AccessibleDescription = resources.GetString("radToUSA.AccessibleDescription")
        Me.radToUSA.AccessibleName = resources.GetString("radToUSA.AccessibleName")
        Me.radToUSA.Anchor = CType(resources.GetObject("radToUSA.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.radToUSA.Appearance = CType(resources.GetObject("radToUSA.Appearance"), System.Windows.Forms.Appearance)
        Me.radToUSA.BackgroundImage = CType(resources.GetObject("radToUSA.BackgroundImage"), System.Drawing.Image)
        Me.radToUSA.CheckAlign = CType(resources.GetObject("radToUSA.CheckAlign"), System.Drawing.ContentAlignment)
        Me.radToUSA.Dock = CType(resources.GetObject("radToUSA.Dock"), System.Windows.Forms.DockStyle)
        Me.radToUSA.Enabled = CType(resources.GetObject("radToUSA.Enabled"), Boolean)
        Me.radToUSA.FlatStyle = CType(resources.GetObject("radToUSA.FlatStyle"), System.Windows.Forms.FlatStyle)
        Me.radToUSA.Font = CType(resources.GetObject("radToUSA.Font"), System.Drawing.Font)
        Me.radToUSA.Image = CType(resources.GetObject("radToUSA.Image"), System.Drawing.Image)
        Me.radToUSA.ImageAlign = CType(resources.GetObject("radToUSA.ImageAlign"), System.Drawing.ContentAlignment)
        Me.radToUSA.ImageIndex = CType(resources.GetObject("radToUSA.ImageIndex"), Integer)
        Me.radToUSA.ImeMode = CType(resources.GetObject("radToUSA.ImeMode"), System.Windows.Forms.ImeMode)
        Me.radToUSA.Location = CType(resources.GetObject("radToUSA.Location"), System.Drawing.Point)
        Me.radToUSA.Name = "radToUSA"
        Me.radToUSA.RightToLeft = CType(resources.GetObject("radToUSA.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.radToUSA.Size = CType(resources.GetObject("radToUSA.Size"), System.Drawing.Size)
        Me.radToUSA.TabIndex = CType(resources.GetObject("radToUSA.TabIndex"), Integer)
        Me.radToUSA.Text = resources.GetString("radToUSA.Text")
        Me.radToUSA.TextAlign = CType(resources.GetObject("radToUSA.TextAlign"), System.Drawing.ContentAlignment)
        Me.radToUSA.Visible = CType(resources.GetObject("radToUSA.Visible"), Boolean)
        '
        'radToCanada
        '
        Me.radToCanada.AccessibleDescription = resources.GetString("radToCanada.AccessibleDescription")
        Me.radToCanada.AccessibleName = resources.GetString("radToCanada.AccessibleName")
        Me.radToCanada.Anchor = CType(resources.GetObject("radToCanada.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.radToCanada.Appearance = CType(resources.GetObject("radToCanada.Appearance"), System.Windows.Forms.Appearance)
        Me.radToCanada.BackgroundImage = CType(resources.GetObject("radToCanada.BackgroundImage"), System.Drawing.Image)
        Me.radToCanada.CheckAlign = CType(resources.GetObject("radToCanada.CheckAlign"), System.Drawing.ContentAlignment)
        Me.radToCanada.Dock = CType(resources.GetObject("radToCanada.Dock"), System.Windows.Forms.DockStyle)
        Me.radToCanada.Enabled = CType(resources.GetObject("radToCanada.Enabled"), Boolean)
        Me.radToCanada.FlatStyle = CType(resources.GetObject("radToCanada.FlatStyle"), System.Windows.Forms.FlatStyle)
        Me.radToCanada.Font = CType(resources.GetObject("radToCanada.Font"), System.Drawing.Font)
        Me.radToCanada.Image = CType(resources.GetObject("radToCanada.Image"), System.Drawing.Image)
        Me.radToCanada.ImageAlign = CType(resources.GetObject("radToCanada.ImageAlign"), System.Drawing.ContentAlignment)
        Me.radToCanada.ImageIndex = CType(resources.GetObject("radToCanada.ImageIndex"), Integer)
        Me.radToCanada.ImeMode = CType(resources.GetObject("radToCanada.ImeMode"), System.Windows.Forms.ImeMode)
        Me.radToCanada.Location = CType(resources.GetObject("radToCanada.Location"), System.Drawing.Point)
        Me.radToCanada.Name = "radToCanada"
        Me.radToCanada.RightToLeft = CType(resources.GetObject("radToCanada.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.radToCanada.Size = CType(resources.GetObject("radToCanada.Size"), System.Drawing.Size)
        Me.radToCanada.TabIndex = CType(resources.GetObject("radToCanada.TabIndex"), Integer)
        Me.radToCanada.Text = resources.GetString("radToCanada.Text")
        Me.radToCanada.TextAlign = CType(resources.GetObject("radToCanada.TextAlign"), System.Drawing.ContentAlignment)
        Me.radToCanada.Visible = CType(resources.GetObject("radToCanada.Visible"), Boolean)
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
        'Label5
        '
        Me.Label5.AccessibleDescription = resources.GetString("Label5.AccessibleDescription")
        Me.Label5.AccessibleName = resources.GetString("Label5.AccessibleName")
        Me.Label5.Anchor = CType(resources.GetObject("Label5.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.Label5.AutoSize = CType(resources.GetObject("Label5.AutoSize"), Boolean)
        Me.Label5.Dock = CType(resources.GetObject("Label5.Dock"), System.Windows.Forms.DockStyle)
        Me.Label5.Enabled = CType(resources.GetObject("Label5.Enabled"), Boolean)
        Me.Label5.Font = CType(resources.GetObject("Label5.Font"), System.Drawing.Font)
        Me.Label5.Image = CType(resources.GetObject("Label5.Image"), System.Drawing.Image)
        Me.Label5.ImageAlign = CType(resources.GetObject("Label5.ImageAlign"), System.Drawing.ContentAlignment)
        Me.Label5.ImageIndex = CType(resources.GetObject("Label5.ImageIndex"), Integer)
        Me.Label5.ImeMode = CType(resources.GetObject("Label5.ImeMode"), System.Windows.Forms.ImeMode)
        Me.Label5.Location = CType(resources.GetObject("Label5.Location"), System.Drawing.Point)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = CType(resources.GetObject("Label5.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.Label5.Size = CType(resources.GetObject("Label5.Size"), System.Drawing.Size)
        Me.Label5.TabIndex = CType(resources.GetObject("Label5.TabIndex"), Integer)
        Me.Label5.Text = resources.GetString("Label5.Text")
        Me.Label5.TextAlign = CType(resources.GetObject("Label5.TextAlign"), System.Drawing.ContentAlignment)
        Me.Label5.Visible = CType(resources.GetObject("Label5.Visible"), Boolean)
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
        'Parameters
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
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox1)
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
        Me.Name = "Parameters"
        Me.RightToLeft = CType(resources.GetObject("$this.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.StartPosition = CType(resources.GetObject("$this.StartPosition"), System.Windows.Forms.FormStartPosition)
        Me.Text = resources.GetString("$this.Text")
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
