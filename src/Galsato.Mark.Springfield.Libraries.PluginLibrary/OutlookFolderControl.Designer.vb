Partial Class OutlookFolderControl
    Inherits System.Windows.Forms.UserControl

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    'UserControl overrides dispose to clean up the component list.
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
    Friend WithEvents trvFolders As System.Windows.Forms.TreeView
    Friend WithEvents imgOutlook As System.Windows.Forms.ImageList
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(OutlookFolderControl))
        Me.trvFolders = New System.Windows.Forms.TreeView
        Me.imgOutlook = New System.Windows.Forms.ImageList(Me.components)
        Me.SuspendLayout()
        '
        'trvFolders
        '
        Me.trvFolders.AccessibleDescription = resources.GetString("trvFolders.AccessibleDescription")
        Me.trvFolders.AccessibleName = resources.GetString("trvFolders.AccessibleName")
        Me.trvFolders.Anchor = CType(resources.GetObject("trvFolders.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.trvFolders.BackgroundImage = CType(resources.GetObject("trvFolders.BackgroundImage"), System.Drawing.Image)
        Me.trvFolders.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.trvFolders.CheckBoxes = True
        Me.trvFolders.Dock = CType(resources.GetObject("trvFolders.Dock"), System.Windows.Forms.DockStyle)
        Me.trvFolders.Enabled = CType(resources.GetObject("trvFolders.Enabled"), Boolean)
        Me.trvFolders.Font = CType(resources.GetObject("trvFolders.Font"), System.Drawing.Font)
        Me.trvFolders.ImageIndex = CType(resources.GetObject("trvFolders.ImageIndex"), Integer)
        Me.trvFolders.ImageList = Me.imgOutlook
        Me.trvFolders.ImeMode = CType(resources.GetObject("trvFolders.ImeMode"), System.Windows.Forms.ImeMode)
        Me.trvFolders.Indent = CType(resources.GetObject("trvFolders.Indent"), Integer)
        Me.trvFolders.ItemHeight = CType(resources.GetObject("trvFolders.ItemHeight"), Integer)
        Me.trvFolders.Location = CType(resources.GetObject("trvFolders.Location"), System.Drawing.Point)
        Me.trvFolders.Name = "trvFolders"
        Me.trvFolders.RightToLeft = CType(resources.GetObject("trvFolders.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.trvFolders.SelectedImageIndex = CType(resources.GetObject("trvFolders.SelectedImageIndex"), Integer)
        Me.trvFolders.Size = CType(resources.GetObject("trvFolders.Size"), System.Drawing.Size)
        Me.trvFolders.TabIndex = CType(resources.GetObject("trvFolders.TabIndex"), Integer)
        Me.trvFolders.Text = resources.GetString("trvFolders.Text")
        Me.trvFolders.Visible = CType(resources.GetObject("trvFolders.Visible"), Boolean)
        '
        'imgOutlook
        '
        Me.imgOutlook.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.imgOutlook.ImageSize = CType(resources.GetObject("imgOutlook.ImageSize"), System.Drawing.Size)
        Me.imgOutlook.ImageStream = CType(resources.GetObject("imgOutlook.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgOutlook.TransparentColor = System.Drawing.Color.Transparent
        '
        'OutlookFolderControl
        '
        Me.AccessibleDescription = resources.GetString("$this.AccessibleDescription")
        Me.AccessibleName = resources.GetString("$this.AccessibleName")
        Me.AutoScroll = CType(resources.GetObject("$this.AutoScroll"), Boolean)
        Me.AutoScrollMargin = CType(resources.GetObject("$this.AutoScrollMargin"), System.Drawing.Size)
        Me.AutoScrollMinSize = CType(resources.GetObject("$this.AutoScrollMinSize"), System.Drawing.Size)
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.Controls.Add(Me.trvFolders)
        Me.Enabled = CType(resources.GetObject("$this.Enabled"), Boolean)
        Me.Font = CType(resources.GetObject("$this.Font"), System.Drawing.Font)
        Me.ImeMode = CType(resources.GetObject("$this.ImeMode"), System.Windows.Forms.ImeMode)
        Me.Location = CType(resources.GetObject("$this.Location"), System.Drawing.Point)
        Me.Name = "OutlookFolderControl"
        Me.RightToLeft = CType(resources.GetObject("$this.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.Size = CType(resources.GetObject("$this.Size"), System.Drawing.Size)
        Me.ResumeLayout(False)

    End Sub

End Class
