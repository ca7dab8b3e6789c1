<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Parameters
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Parameters))
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnStyleEditor = New System.Windows.Forms.Button()
        Me.grpDestination = New System.Windows.Forms.GroupBox()
        Me.btnBrowse = New System.Windows.Forms.Button()
        Me.txtDestination = New System.Windows.Forms.TextBox()
        Me.grpElements = New System.Windows.Forms.GroupBox()
        Me.clbElements = New System.Windows.Forms.CheckedListBox()
        Me.grpFormat = New System.Windows.Forms.GroupBox()
        Me.radFormatText = New System.Windows.Forms.RadioButton()
        Me.radFormatCSV = New System.Windows.Forms.RadioButton()
        Me.radFormatHTMLTree = New System.Windows.Forms.RadioButton()
        Me.radFormatHTMLStatic = New System.Windows.Forms.RadioButton()
        Me.label2 = New System.Windows.Forms.Label()
        Me.dlgBrowse = New System.Windows.Forms.FolderBrowserDialog()
        Me.grpDestination.SuspendLayout()
        Me.grpElements.SuspendLayout()
        Me.grpFormat.SuspendLayout()
        Me.SuspendLayout()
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
        'btnStyleEditor
        '
        Me.btnStyleEditor.AccessibleDescription = resources.GetString("btnStyleEditor.AccessibleDescription")
        Me.btnStyleEditor.AccessibleName = resources.GetString("btnStyleEditor.AccessibleName")
        Me.btnStyleEditor.Anchor = CType(resources.GetObject("btnStyleEditor.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.btnStyleEditor.BackgroundImage = CType(resources.GetObject("btnStyleEditor.BackgroundImage"), System.Drawing.Image)
        Me.btnStyleEditor.Dock = CType(resources.GetObject("btnStyleEditor.Dock"), System.Windows.Forms.DockStyle)
        Me.btnStyleEditor.Enabled = CType(resources.GetObject("btnStyleEditor.Enabled"), Boolean)
        Me.btnStyleEditor.FlatStyle = CType(resources.GetObject("btnStyleEditor.FlatStyle"), System.Windows.Forms.FlatStyle)
        Me.btnStyleEditor.Font = CType(resources.GetObject("btnStyleEditor.Font"), System.Drawing.Font)
        Me.btnStyleEditor.Image = CType(resources.GetObject("btnStyleEditor.Image"), System.Drawing.Image)
        Me.btnStyleEditor.ImageAlign = CType(resources.GetObject("btnStyleEditor.ImageAlign"), System.Drawing.ContentAlignment)
        Me.btnStyleEditor.ImageIndex = CType(resources.GetObject("btnStyleEditor.ImageIndex"), Integer)
        Me.btnStyleEditor.ImeMode = CType(resources.GetObject("btnStyleEditor.ImeMode"), System.Windows.Forms.ImeMode)
        Me.btnStyleEditor.Location = CType(resources.GetObject("btnStyleEditor.Location"), System.Drawing.Point)
        Me.btnStyleEditor.Name = "btnStyleEditor"
        Me.btnStyleEditor.RightToLeft = CType(resources.GetObject("btnStyleEditor.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.btnStyleEditor.Size = CType(resources.GetObject("btnStyleEditor.Size"), System.Drawing.Size)
        Me.btnStyleEditor.TabIndex = CType(resources.GetObject("btnStyleEditor.TabIndex"), Integer)
        Me.btnStyleEditor.Text = resources.GetString("btnStyleEditor.Text")
        Me.btnStyleEditor.TextAlign = CType(resources.GetObject("btnStyleEditor.TextAlign"), System.Drawing.ContentAlignment)
        Me.btnStyleEditor.Visible = CType(resources.GetObject("btnStyleEditor.Visible"), Boolean)
        '
        'grpDestination
        '
        Me.grpDestination.AccessibleDescription = resources.GetString("grpDestination.AccessibleDescription")
        Me.grpDestination.AccessibleName = resources.GetString("grpDestination.AccessibleName")
        Me.grpDestination.Anchor = CType(resources.GetObject("grpDestination.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.grpDestination.BackgroundImage = CType(resources.GetObject("grpDestination.BackgroundImage"), System.Drawing.Image)
        Me.grpDestination.Controls.Add(Me.btnBrowse)
        Me.grpDestination.Controls.Add(Me.txtDestination)
        Me.grpDestination.Dock = CType(resources.GetObject("grpDestination.Dock"), System.Windows.Forms.DockStyle)
        Me.grpDestination.Enabled = CType(resources.GetObject("grpDestination.Enabled"), Boolean)
        Me.grpDestination.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.grpDestination.Font = CType(resources.GetObject("grpDestination.Font"), System.Drawing.Font)
        Me.grpDestination.ImeMode = CType(resources.GetObject("grpDestination.ImeMode"), System.Windows.Forms.ImeMode)
        Me.grpDestination.Location = CType(resources.GetObject("grpDestination.Location"), System.Drawing.Point)
        Me.grpDestination.Name = "grpDestination"
        Me.grpDestination.RightToLeft = CType(resources.GetObject("grpDestination.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.grpDestination.Size = CType(resources.GetObject("grpDestination.Size"), System.Drawing.Size)
        Me.grpDestination.TabIndex = CType(resources.GetObject("grpDestination.TabIndex"), Integer)
        Me.grpDestination.TabStop = False
        Me.grpDestination.Text = resources.GetString("grpDestination.Text")
        Me.grpDestination.Visible = CType(resources.GetObject("grpDestination.Visible"), Boolean)
        '
        'btnBrowse
        '
        Me.btnBrowse.AccessibleDescription = resources.GetString("btnBrowse.AccessibleDescription")
        Me.btnBrowse.AccessibleName = resources.GetString("btnBrowse.AccessibleName")
        Me.btnBrowse.Anchor = CType(resources.GetObject("btnBrowse.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.btnBrowse.BackgroundImage = CType(resources.GetObject("btnBrowse.BackgroundImage"), System.Drawing.Image)
        Me.btnBrowse.Dock = CType(resources.GetObject("btnBrowse.Dock"), System.Windows.Forms.DockStyle)
        Me.btnBrowse.Enabled = CType(resources.GetObject("btnBrowse.Enabled"), Boolean)
        Me.btnBrowse.FlatStyle = CType(resources.GetObject("btnBrowse.FlatStyle"), System.Windows.Forms.FlatStyle)
        Me.btnBrowse.Font = CType(resources.GetObject("btnBrowse.Font"), System.Drawing.Font)
        Me.btnBrowse.Image = CType(resources.GetObject("btnBrowse.Image"), System.Drawing.Image)
        Me.btnBrowse.ImageAlign = CType(resources.GetObject("btnBrowse.ImageAlign"), System.Drawing.ContentAlignment)
        Me.btnBrowse.ImageIndex = CType(resources.GetObject("btnBrowse.ImageIndex"), Integer)
        Me.btnBrowse.ImeMode = CType(resources.GetObject("btnBrowse.ImeMode"), System.Windows.Forms.ImeMode)
        Me.btnBrowse.Location = CType(resources.GetObject("btnBrowse.Location"), System.Drawing.Point)
        Me.btnBrowse.Name = "btnBrowse"
        Me.btnBrowse.RightToLeft = CType(resources.GetObject("btnBrowse.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.btnBrowse.Size = CType(resources.GetObject("btnBrowse.Size"), System.Drawing.Size)
        Me.btnBrowse.TabIndex = CType(resources.GetObject("btnBrowse.TabIndex"), Integer)
        Me.btnBrowse.Text = resources.GetString("btnBrowse.Text")
        Me.btnBrowse.TextAlign = CType(resources.GetObject("btnBrowse.TextAlign"), System.Drawing.ContentAlignment)
        Me.btnBrowse.Visible = CType(resources.GetObject("btnBrowse.Visible"), Boolean)
        '
        'txtDestination
        '
        Me.txtDestination.AccessibleDescription = resources.GetString("txtDestination.AccessibleDescription")
        Me.txtDestination.AccessibleName = resources.GetString("txtDestination.AccessibleName")
        Me.txtDestination.Anchor = CType(resources.GetObject("txtDestination.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.txtDestination.AutoSize = CType(resources.GetObject("txtDestination.AutoSize"), Boolean)
        Me.txtDestination.BackgroundImage = CType(resources.GetObject("txtDestination.BackgroundImage"), System.Drawing.Image)
        Me.txtDestination.Dock = CType(resources.GetObject("txtDestination.Dock"), System.Windows.Forms.DockStyle)
        Me.txtDestination.Enabled = CType(resources.GetObject("txtDestination.Enabled"), Boolean)
        Me.txtDestination.Font = CType(resources.GetObject("txtDestination.Font"), System.Drawing.Font)
        Me.txtDestination.ImeMode = CType(resources.GetObject("txtDestination.ImeMode"), System.Windows.Forms.ImeMode)
        Me.txtDestination.Location = CType(resources.GetObject("txtDestination.Location"), System.Drawing.Point)
        Me.txtDestination.MaxLength = CType(resources.GetObject("txtDestination.MaxLength"), Integer)
        Me.txtDestination.Multiline = CType(resources.GetObject("txtDestination.Multiline"), Boolean)
        Me.txtDestination.Name = "txtDestination"
        Me.txtDestination.PasswordChar = CType(resources.GetObject("txtDestination.PasswordChar"), Char)
        Me.txtDestination.RightToLeft = CType(resources.GetObject("txtDestination.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.txtDestination.ScrollBars = CType(resources.GetObject("txtDestination.ScrollBars"), System.Windows.Forms.ScrollBars)
        Me.txtDestination.Size = CType(resources.GetObject("txtDestination.Size"), System.Drawing.Size)
        Me.txtDestination.TabIndex = CType(resources.GetObject("txtDestination.TabIndex"), Integer)
        Me.txtDestination.Text = resources.GetString("txtDestination.Text")
        Me.txtDestination.TextAlign = CType(resources.GetObject("txtDestination.TextAlign"), System.Windows.Forms.HorizontalAlignment)
        Me.txtDestination.Visible = CType(resources.GetObject("txtDestination.Visible"), Boolean)
        Me.txtDestination.WordWrap = CType(resources.GetObject("txtDestination.WordWrap"), Boolean)
        '
        'grpElements
        '
        Me.grpElements.AccessibleDescription = resources.GetString("grpElements.AccessibleDescription")
        Me.grpElements.AccessibleName = resources.GetString("grpElements.AccessibleName")
        Me.grpElements.Anchor = CType(resources.GetObject("grpElements.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.grpElements.BackgroundImage = CType(resources.GetObject("grpElements.BackgroundImage"), System.Drawing.Image)
        Me.grpElements.Controls.Add(Me.clbElements)
        Me.grpElements.Dock = CType(resources.GetObject("grpElements.Dock"), System.Windows.Forms.DockStyle)
        Me.grpElements.Enabled = CType(resources.GetObject("grpElements.Enabled"), Boolean)
        Me.grpElements.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.grpElements.Font = CType(resources.GetObject("grpElements.Font"), System.Drawing.Font)
        Me.grpElements.ImeMode = CType(resources.GetObject("grpElements.ImeMode"), System.Windows.Forms.ImeMode)
        Me.grpElements.Location = CType(resources.GetObject("grpElements.Location"), System.Drawing.Point)
        Me.grpElements.Name = "grpElements"
        Me.grpElements.RightToLeft = CType(resources.GetObject("grpElements.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.grpElements.Size = CType(resources.GetObject("grpElements.Size"), System.Drawing.Size)
        Me.grpElements.TabIndex = CType(resources.GetObject("grpElements.TabIndex"), Integer)
        Me.grpElements.TabStop = False
        Me.grpElements.Text = resources.GetString("grpElements.Text")
        Me.grpElements.Visible = CType(resources.GetObject("grpElements.Visible"), Boolean)
        '
        'clbElements
        '
        Me.clbElements.AccessibleDescription = resources.GetString("clbElements.AccessibleDescription")
        Me.clbElements.AccessibleName = resources.GetString("clbElements.AccessibleName")
        Me.clbElements.Anchor = CType(resources.GetObject("clbElements.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.clbElements.BackgroundImage = CType(resources.GetObject("clbElements.BackgroundImage"), System.Drawing.Image)
        Me.clbElements.CheckOnClick = True
        Me.clbElements.ColumnWidth = CType(resources.GetObject("clbElements.ColumnWidth"), Integer)
        Me.clbElements.Dock = CType(resources.GetObject("clbElements.Dock"), System.Windows.Forms.DockStyle)
        Me.clbElements.Enabled = CType(resources.GetObject("clbElements.Enabled"), Boolean)
        Me.clbElements.Font = CType(resources.GetObject("clbElements.Font"), System.Drawing.Font)
        Me.clbElements.HorizontalExtent = CType(resources.GetObject("clbElements.HorizontalExtent"), Integer)
        Me.clbElements.HorizontalScrollbar = CType(resources.GetObject("clbElements.HorizontalScrollbar"), Boolean)
        Me.clbElements.ImeMode = CType(resources.GetObject("clbElements.ImeMode"), System.Windows.Forms.ImeMode)
        Me.clbElements.IntegralHeight = CType(resources.GetObject("clbElements.IntegralHeight"), Boolean)
        Me.clbElements.Location = CType(resources.GetObject("clbElements.Location"), System.Drawing.Point)
        Me.clbElements.Name = "clbElements"
        Me.clbElements.RightToLeft = CType(resources.GetObject("clbElements.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.clbElements.ScrollAlwaysVisible = CType(resources.GetObject("clbElements.ScrollAlwaysVisible"), Boolean)
        Me.clbElements.Size = CType(resources.GetObject("clbElements.Size"), System.Drawing.Size)
        Me.clbElements.TabIndex = CType(resources.GetObject("clbElements.TabIndex"), Integer)
        Me.clbElements.ThreeDCheckBoxes = True
        Me.clbElements.Visible = CType(resources.GetObject("clbElements.Visible"), Boolean)
        '
        'grpFormat
        '
        Me.grpFormat.AccessibleDescription = resources.GetString("grpFormat.AccessibleDescription")
        Me.grpFormat.AccessibleName = resources.GetString("grpFormat.AccessibleName")
        Me.grpFormat.Anchor = CType(resources.GetObject("grpFormat.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.grpFormat.BackgroundImage = CType(resources.GetObject("grpFormat.BackgroundImage"), System.Drawing.Image)
        Me.grpFormat.Controls.Add(Me.radFormatText)
        Me.grpFormat.Controls.Add(Me.radFormatCSV)
        Me.grpFormat.Controls.Add(Me.radFormatHTMLTree)
        Me.grpFormat.Controls.Add(Me.radFormatHTMLStatic)
        Me.grpFormat.Dock = CType(resources.GetObject("grpFormat.Dock"), System.Windows.Forms.DockStyle)
        Me.grpFormat.Enabled = CType(resources.GetObject("grpFormat.Enabled"), Boolean)
        Me.grpFormat.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.grpFormat.Font = CType(resources.GetObject("grpFormat.Font"), System.Drawing.Font)
        Me.grpFormat.ImeMode = CType(resources.GetObject("grpFormat.ImeMode"), System.Windows.Forms.ImeMode)
        Me.grpFormat.Location = CType(resources.GetObject("grpFormat.Location"), System.Drawing.Point)
        Me.grpFormat.Name = "grpFormat"
        Me.grpFormat.RightToLeft = CType(resources.GetObject("grpFormat.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.grpFormat.Size = CType(resources.GetObject("grpFormat.Size"), System.Drawing.Size)
        Me.grpFormat.TabIndex = CType(resources.GetObject("grpFormat.TabIndex"), Integer)
        Me.grpFormat.TabStop = False
        Me.grpFormat.Text = resources.GetString("grpFormat.Text")
        Me.grpFormat.Visible = CType(resources.GetObject("grpFormat.Visible"), Boolean)
        '
        'radFormatText
        '
        Me.radFormatText.AccessibleDescription = resources.GetString("radFormatText.AccessibleDescription")
        Me.radFormatText.AccessibleName = resources.GetString("radFormatText.AccessibleName")
        Me.radFormatText.Anchor = CType(resources.GetObject("radFormatText.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.radFormatText.Appearance = CType(resources.GetObject("radFormatText.Appearance"), System.Windows.Forms.Appearance)
        Me.radFormatText.BackgroundImage = CType(resources.GetObject("radFormatText.BackgroundImage"), System.Drawing.Image)
        Me.radFormatText.CheckAlign = CType(resources.GetObject("radFormatText.CheckAlign"), System.Drawing.ContentAlignment)
        Me.radFormatText.Dock = CType(resources.GetObject("radFormatText.Dock"), System.Windows.Forms.DockStyle)
        Me.radFormatText.Enabled = CType(resources.GetObject("radFormatText.Enabled"), Boolean)
        Me.radFormatText.FlatStyle = CType(resources.GetObject("radFormatText.FlatStyle"), System.Windows.Forms.FlatStyle)
        Me.radFormatText.Font = CType(resources.GetObject("radFormatText.Font"), System.Drawing.Font)
        Me.radFormatText.Image = CType(resources.GetObject("radFormatText.Image"), System.Drawing.Image)
        Me.radFormatText.ImageAlign = CType(resources.GetObject("radFormatText.ImageAlign"), System.Drawing.ContentAlignment)
        Me.radFormatText.ImageIndex = CType(resources.GetObject("radFormatText.ImageIndex"), Integer)
        Me.radFormatText.ImeMode = CType(resources.GetObject("radFormatText.ImeMode"), System.Windows.Forms.ImeMode)
        Me.radFormatText.Location = CType(resources.GetObject("radFormatText.Location"), System.Drawing.Point)
        Me.radFormatText.Name = "radFormatText"
        Me.radFormatText.RightToLeft = CType(resources.GetObject("radFormatText.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.radFormatText.Size = CType(resources.GetObject("radFormatText.Size"), System.Drawing.Size)
        Me.radFormatText.TabIndex = CType(resources.GetObject("radFormatText.TabIndex"), Integer)
        Me.radFormatText.Text = resources.GetString("radFormatText.Text")
        Me.radFormatText.TextAlign = CType(resources.GetObject("radFormatText.TextAlign"), System.Drawing.ContentAlignment)
        Me.radFormatText.Visible = CType(resources.GetObject("radFormatText.Visible"), Boolean)
        '
        'radFormatCSV
        '
        Me.radFormatCSV.AccessibleDescription = resources.GetString("radFormatCSV.AccessibleDescription")
        Me.radFormatCSV.AccessibleName = resources.GetString("radFormatCSV.AccessibleName")
        Me.radFormatCSV.Anchor = CType(resources.GetObject("radFormatCSV.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.radFormatCSV.Appearance = CType(resources.GetObject("radFormatCSV.Appearance"), System.Windows.Forms.Appearance)
        Me.radFormatCSV.BackgroundImage = CType(resources.GetObject("radFormatCSV.BackgroundImage"), System.Drawing.Image)
        Me.radFormatCSV.CheckAlign = CType(resources.GetObject("radFormatCSV.CheckAlign"), System.Drawing.ContentAlignment)
        Me.radFormatCSV.Dock = CType(resources.GetObject("radFormatCSV.Dock"), System.Windows.Forms.DockStyle)
        Me.radFormatCSV.Enabled = CType(resources.GetObject("radFormatCSV.Enabled"), Boolean)
        Me.radFormatCSV.FlatStyle = CType(resources.GetObject("radFormatCSV.FlatStyle"), System.Windows.Forms.FlatStyle)
        Me.radFormatCSV.Font = CType(resources.GetObject("radFormatCSV.Font"), System.Drawing.Font)
        Me.radFormatCSV.Image = CType(resources.GetObject("radFormatCSV.Image"), System.Drawing.Image)
        Me.radFormatCSV.ImageAlign = CType(resources.GetObject("radFormatCSV.ImageAlign"), System.Drawing.ContentAlignment)
        Me.radFormatCSV.ImageIndex = CType(resources.GetObject("radFormatCSV.ImageIndex"), Integer)
        Me.radFormatCSV.ImeMode = CType(resources.GetObject("radFormatCSV.ImeMode"), System.Windows.Forms.ImeMode)
        Me.radFormatCSV.Location = CType(resources.GetObject("radFormatCSV.Location"), System.Drawing.Point)
        Me.radFormatCSV.Name = "radFormatCSV"
        Me.radFormatCSV.RightToLeft = CType(resources.GetObject("radFormatCSV.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.radFormatCSV.Size = CType(resources.GetObject("radFormatCSV.Size"), System.Drawing.Size)
        Me.radFormatCSV.TabIndex = CType(resources.GetObject("radFormatCSV.TabIndex"), Integer)
        Me.radFormatCSV.Text = resources.GetString("radFormatCSV.Text")
        Me.radFormatCSV.TextAlign = CType(resources.GetObject("radFormatCSV.TextAlign"), System.Drawing.ContentAlignment)
        Me.radFormatCSV.Visible = CType(resources.GetObject("radFormatCSV.Visible"), Boolean)
        '
        'radFormatHTMLTree
        '
        Me.radFormatHTMLTree.AccessibleDescription = resources.GetString("radFormatHTMLTree.AccessibleDescription")
        Me.radFormatHTMLTree.AccessibleName = resources.GetString("radFormatHTMLTree.AccessibleName")
        Me.radFormatHTMLTree.Anchor = CType(resources.GetObject("radFormatHTMLTree.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.radFormatHTMLTree.Appearance = CType(resources.GetObject("radFormatHTMLTree.Appearance"), System.Windows.Forms.Appearance)
        Me.radFormatHTMLTree.BackgroundImage = CType(resources.GetObject("radFormatHTMLTree.BackgroundImage"), System.Drawing.Image)
        Me.radFormatHTMLTree.CheckAlign = CType(resources.GetObject("radFormatHTMLTree.CheckAlign"), System.Drawing.ContentAlignment)
        Me.radFormatHTMLTree.Dock = CType(resources.GetObject("radFormatHTMLTree.Dock"), System.Windows.Forms.DockStyle)
        Me.radFormatHTMLTree.Enabled = CType(resources.GetObject("radFormatHTMLTree.Enabled"), Boolean)
        Me.radFormatHTMLTree.FlatStyle = CType(resources.GetObject("radFormatHTMLTree.FlatStyle"), System.Windows.Forms.FlatStyle)
        Me.radFormatHTMLTree.Font = CType(resources.GetObject("radFormatHTMLTree.Font"), System.Drawing.Font)
        Me.radFormatHTMLTree.Image = CType(resources.GetObject("radFormatHTMLTree.Image"), System.Drawing.Image)
        Me.radFormatHTMLTree.ImageAlign = CType(resources.GetObject("radFormatHTMLTree.ImageAlign"), System.Drawing.ContentAlignment)
        Me.radFormatHTMLTree.ImageIndex = CType(resources.GetObject("radFormatHTMLTree.ImageIndex"), Integer)
        Me.radFormatHTMLTree.ImeMode = CType(resources.GetObject("radFormatHTMLTree.ImeMode"), System.Windows.Forms.ImeMode)
        Me.radFormatHTMLTree.Location = CType(resources.GetObject("radFormatHTMLTree.Location"), System.Drawing.Point)
        Me.radFormatHTMLTree.Name = "radFormatHTMLTree"
        Me.radFormatHTMLTree.RightToLeft = CType(resources.GetObject("radFormatHTMLTree.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.radFormatHTMLTree.Size = CType(resources.GetObject("radFormatHTMLTree.Size"), System.Drawing.Size)
        Me.radFormatHTMLTree.TabIndex = CType(resources.GetObject("radFormatHTMLTree.TabIndex"), Integer)
        Me.radFormatHTMLTree.Text = resources.GetString("radFormatHTMLTree.Text")
        Me.radFormatHTMLTree.TextAlign = CType(resources.GetObject("radFormatHTMLTree.TextAlign"), System.Drawing.ContentAlignment)
        Me.radFormatHTMLTree.Visible = CType(resources.GetObject("radFormatHTMLTree.Visible"), Boolean)
        '
        'radFormatHTMLStatic
        '
        Me.radFormatHTMLStatic.AccessibleDescription = resources.GetString("radFormatHTMLStatic.AccessibleDescription")
        Me.radFormatHTMLStatic.AccessibleName = resources.GetString("radFormatHTMLStatic.AccessibleName")
        Me.radFormatHTMLStatic.Anchor = CType(resources.GetObject("radFormatHTMLStatic.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.radFormatHTMLStatic.Appearance = CType(resources.GetObject("radFormatHTMLStatic.Appearance"), System.Windows.Forms.Appearance)
        Me.radFormatHTMLStatic.BackgroundImage = CType(resources.GetObject("radFormatHTMLStatic.BackgroundImage"), System.Drawing.Image)
        Me.radFormatHTMLStatic.CheckAlign = CType(resources.GetObject("radFormatHTMLStatic.CheckAlign"), System.Drawing.ContentAlignment)
        Me.radFormatHTMLStatic.Checked = True
        Me.radFormatHTMLStatic.Dock = CType(resources.GetObject("radFormatHTMLStatic.Dock"), System.Windows.Forms.DockStyle)
        Me.radFormatHTMLStatic.Enabled = CType(resources.GetObject("radFormatHTMLStatic.Enabled"), Boolean)
        Me.radFormatHTMLStatic.FlatStyle = CType(resources.GetObject("radFormatHTMLStatic.FlatStyle"), System.Windows.Forms.FlatStyle)
        Me.radFormatHTMLStatic.Font = CType(resources.GetObject("radFormatHTMLStatic.Font"), System.Drawing.Font)
        Me.radFormatHTMLStatic.Image = CType(resources.GetObject("radFormatHTMLStatic.Image"), System.Drawing.Image)
        Me.radFormatHTMLStatic.ImageAlign = CType(resources.GetObject("radFormatHTMLStatic.ImageAlign"), System.Drawing.ContentAlignment)
        Me.radFormatHTMLStatic.ImageIndex = CType(resources.GetObject("radFormatHTMLStatic.ImageIndex"), Integer)
        Me.radFormatHTMLStatic.ImeMode = CType(resources.GetObject("radFormatHTMLStatic.ImeMode"), System.Windows.Forms.ImeMode)
        Me.radFormatHTMLStatic.Location = CType(resources.GetObject("radFormatHTMLStatic.Location"), System.Drawing.Point)
        Me.radFormatHTMLStatic.Name = "radFormatHTMLStatic"
        Me.radFormatHTMLStatic.RightToLeft = CType(resources.GetObject("radFormatHTMLStatic.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.radFormatHTMLStatic.Size = CType(resources.GetObject("radFormatHTMLStatic.Size"), System.Drawing.Size)
        Me.radFormatHTMLStatic.TabIndex = CType(resources.GetObject("radFormatHTMLStatic.TabIndex"), Integer)
        Me.radFormatHTMLStatic.TabStop = True
        Me.radFormatHTMLStatic.Text = resources.GetString("radFormatHTMLStatic.Text")
        Me.radFormatHTMLStatic.TextAlign = CType(resources.GetObject("radFormatHTMLStatic.TextAlign"), System.Drawing.ContentAlignment)
        Me.radFormatHTMLStatic.Visible = CType(resources.GetObject("radFormatHTMLStatic.Visible"), Boolean)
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
        'dlgBrowse
        '
        Me.dlgBrowse.Description = resources.GetString("dlgBrowse.Description")
        Me.dlgBrowse.SelectedPath = resources.GetString("dlgBrowse.SelectedPath")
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
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnStyleEditor)
        Me.Controls.Add(Me.grpDestination)
        Me.Controls.Add(Me.grpElements)
        Me.Controls.Add(Me.grpFormat)
        Me.Controls.Add(Me.label2)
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
        Me.Name = "Parameters"
        Me.RightToLeft = CType(resources.GetObject("$this.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.StartPosition = CType(resources.GetObject("$this.StartPosition"), System.Windows.Forms.FormStartPosition)
        Me.Text = resources.GetString("$this.Text")
        Me.grpDestination.ResumeLayout(False)
        Me.grpElements.ResumeLayout(False)
        Me.grpFormat.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnStyleEditor As System.Windows.Forms.Button
    Friend WithEvents grpDestination As System.Windows.Forms.GroupBox
    Friend WithEvents btnBrowse As System.Windows.Forms.Button
    Friend WithEvents txtDestination As System.Windows.Forms.TextBox
    Friend WithEvents grpElements As System.Windows.Forms.GroupBox
    Friend WithEvents clbElements As System.Windows.Forms.CheckedListBox
    Friend WithEvents grpFormat As System.Windows.Forms.GroupBox
    Friend WithEvents radFormatText As System.Windows.Forms.RadioButton
    Friend WithEvents radFormatCSV As System.Windows.Forms.RadioButton
    Friend WithEvents radFormatHTMLTree As System.Windows.Forms.RadioButton
    Friend WithEvents radFormatHTMLStatic As System.Windows.Forms.RadioButton
    Friend WithEvents label2 As System.Windows.Forms.Label
    Friend WithEvents dlgBrowse As System.Windows.Forms.FolderBrowserDialog
End Class
