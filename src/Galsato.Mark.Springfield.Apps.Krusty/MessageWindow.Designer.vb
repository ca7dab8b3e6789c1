Partial Class MessageWindow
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
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents lblMessage As System.Windows.Forms.Label
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents picIcon As System.Windows.Forms.PictureBox
    Friend WithEvents prgOverallProgress As System.Windows.Forms.ProgressBar
    Friend WithEvents prgCurrentProgress As System.Windows.Forms.ProgressBar
    Friend WithEvents tmrWorking As System.Windows.Forms.Timer
    Friend WithEvents lblOverall As System.Windows.Forms.Label
    Friend WithEvents lblCurrentProgress As System.Windows.Forms.Label
    Friend WithEvents picBackupPlus As System.Windows.Forms.PictureBox
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MessageWindow))
        Me.prgOverallProgress = New System.Windows.Forms.ProgressBar
        Me.lblTitle = New System.Windows.Forms.Label
        Me.lblMessage = New System.Windows.Forms.Label
        Me.btnCancel = New System.Windows.Forms.Button
        Me.picIcon = New System.Windows.Forms.PictureBox
        Me.prgCurrentProgress = New System.Windows.Forms.ProgressBar
        Me.lblOverall = New System.Windows.Forms.Label
        Me.lblCurrentProgress = New System.Windows.Forms.Label
        Me.tmrWorking = New System.Windows.Forms.Timer(Me.components)
        Me.picBackupPlus = New System.Windows.Forms.PictureBox
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picBackupPlus, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'prgOverallProgress
        '
        resources.ApplyResources(Me.prgOverallProgress, "prgOverallProgress")
        Me.prgOverallProgress.Name = "prgOverallProgress"
        Me.prgOverallProgress.Value = 80
        '
        'lblTitle
        '
        resources.ApplyResources(Me.lblTitle, "lblTitle")
        Me.lblTitle.Name = "lblTitle"
        '
        'lblMessage
        '
        Me.lblMessage.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblMessage, "lblMessage")
        Me.lblMessage.Name = "lblMessage"
        '
        'btnCancel
        '
        resources.ApplyResources(Me.btnCancel, "btnCancel")
        Me.btnCancel.Name = "btnCancel"
        '
        'picIcon
        '
        resources.ApplyResources(Me.picIcon, "picIcon")
        Me.picIcon.Name = "picIcon"
        Me.picIcon.TabStop = False
        '
        'prgCurrentProgress
        '
        resources.ApplyResources(Me.prgCurrentProgress, "prgCurrentProgress")
        Me.prgCurrentProgress.Name = "prgCurrentProgress"
        Me.prgCurrentProgress.Value = 4
        '
        'lblOverall
        '
        resources.ApplyResources(Me.lblOverall, "lblOverall")
        Me.lblOverall.Name = "lblOverall"
        '
        'lblCurrentProgress
        '
        resources.ApplyResources(Me.lblCurrentProgress, "lblCurrentProgress")
        Me.lblCurrentProgress.Name = "lblCurrentProgress"
        '
        'tmrWorking
        '
        Me.tmrWorking.Enabled = True
        '
        'picBackupPlus
        '
        Me.picBackupPlus.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.picBackupPlus, "picBackupPlus")
        Me.picBackupPlus.Name = "picBackupPlus"
        Me.picBackupPlus.TabStop = False
        '
        'MessageWindow
        '
        resources.ApplyResources(Me, "$this")
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.ControlBox = False
        Me.Controls.Add(Me.picBackupPlus)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.prgCurrentProgress)
        Me.Controls.Add(Me.prgOverallProgress)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.lblMessage)
        Me.Controls.Add(Me.picIcon)
        Me.Controls.Add(Me.lblCurrentProgress)
        Me.Controls.Add(Me.lblOverall)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "MessageWindow"
        Me.ShowInTaskbar = False
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picBackupPlus, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
