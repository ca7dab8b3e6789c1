<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class About
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents lblRegistration As System.Windows.Forms.Label
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents lnkWeb As System.Windows.Forms.LinkLabel
    Friend WithEvents lblCopyright As System.Windows.Forms.Label
    Friend WithEvents lblVersion As System.Windows.Forms.Label
    Friend WithEvents lblProductName As System.Windows.Forms.Label
    Friend WithEvents lblDescription As System.Windows.Forms.Label
    Friend WithEvents piciGadget As System.Windows.Forms.PictureBox
    Friend WithEvents picBackupPlus As System.Windows.Forms.PictureBox

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(About))
        Me.lblRegistration = New System.Windows.Forms.Label
        Me.btnClose = New System.Windows.Forms.Button
        Me.lnkWeb = New System.Windows.Forms.LinkLabel
        Me.lblCopyright = New System.Windows.Forms.Label
        Me.lblVersion = New System.Windows.Forms.Label
        Me.lblProductName = New System.Windows.Forms.Label
        Me.piciGadget = New System.Windows.Forms.PictureBox
        Me.lblDescription = New System.Windows.Forms.Label
        Me.picBackupPlus = New System.Windows.Forms.PictureBox
        CType(Me.piciGadget, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picBackupPlus, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblRegistration
        '
        Me.lblRegistration.BackColor = System.Drawing.Color.Transparent
        Me.lblRegistration.ForeColor = System.Drawing.Color.Black
        resources.ApplyResources(Me.lblRegistration, "lblRegistration")
        Me.lblRegistration.Name = "lblRegistration"
        '
        'btnClose
        '
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        resources.ApplyResources(Me.btnClose, "btnClose")
        Me.btnClose.Name = "btnClose"
        '
        'lnkWeb
        '
        Me.lnkWeb.BackColor = System.Drawing.Color.Transparent
        Me.lnkWeb.ForeColor = System.Drawing.Color.Black
        resources.ApplyResources(Me.lnkWeb, "lnkWeb")
        Me.lnkWeb.Name = "lnkWeb"
        Me.lnkWeb.TabStop = True
        '
        'lblCopyright
        '
        Me.lblCopyright.BackColor = System.Drawing.Color.Transparent
        Me.lblCopyright.ForeColor = System.Drawing.Color.Black
        resources.ApplyResources(Me.lblCopyright, "lblCopyright")
        Me.lblCopyright.Name = "lblCopyright"
        '
        'lblVersion
        '
        Me.lblVersion.BackColor = System.Drawing.Color.Transparent
        Me.lblVersion.ForeColor = System.Drawing.Color.Black
        resources.ApplyResources(Me.lblVersion, "lblVersion")
        Me.lblVersion.Name = "lblVersion"
        '
        'lblProductName
        '
        Me.lblProductName.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblProductName, "lblProductName")
        Me.lblProductName.ForeColor = System.Drawing.Color.Black
        Me.lblProductName.Name = "lblProductName"
        '
        'piciGadget
        '
        Me.piciGadget.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.piciGadget, "piciGadget")
        Me.piciGadget.Name = "piciGadget"
        Me.piciGadget.TabStop = False
        '
        'lblDescription
        '
        Me.lblDescription.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.lblDescription, "lblDescription")
        Me.lblDescription.Name = "lblDescription"
        '
        'picBackupPlus
        '
        Me.picBackupPlus.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.picBackupPlus, "picBackupPlus")
        Me.picBackupPlus.Name = "picBackupPlus"
        Me.picBackupPlus.TabStop = False
        '
        'About
        '
        resources.ApplyResources(Me, "$this")
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.Controls.Add(Me.picBackupPlus)
        Me.Controls.Add(Me.lblDescription)
        Me.Controls.Add(Me.lblRegistration)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.lnkWeb)
        Me.Controls.Add(Me.lblCopyright)
        Me.Controls.Add(Me.lblVersion)
        Me.Controls.Add(Me.lblProductName)
        Me.Controls.Add(Me.piciGadget)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "About"
        Me.ShowInTaskbar = False
        CType(Me.piciGadget, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picBackupPlus, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
