<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Settings
    Inherits Galsato.Mark.Springfield.Libraries.PluginLibrary.PluginSettingsControl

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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Settings))
        Me.chkRemoveMissingFiles = New System.Windows.Forms.CheckBox
        Me.lblRemoveMissingFiles = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'chkRemoveMissingFiles
        '
        resources.ApplyResources(Me.chkRemoveMissingFiles, "chkRemoveMissingFiles")
        Me.chkRemoveMissingFiles.Name = "chkRemoveMissingFiles"
        '
        'lblRemoveMissingFiles
        '
        resources.ApplyResources(Me.lblRemoveMissingFiles, "lblRemoveMissingFiles")
        Me.lblRemoveMissingFiles.Name = "lblRemoveMissingFiles"
        '
        'Settings
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.lblRemoveMissingFiles)
        Me.Controls.Add(Me.chkRemoveMissingFiles)
        Me.Name = "Settings"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents chkRemoveMissingFiles As System.Windows.Forms.CheckBox
    Friend WithEvents lblRemoveMissingFiles As System.Windows.Forms.Label
End Class
