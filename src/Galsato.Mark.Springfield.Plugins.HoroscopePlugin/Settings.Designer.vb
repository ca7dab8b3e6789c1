Partial Class Settings
    Inherits Galsato.Mark.Springfield.Libraries.PluginLibrary.PluginSettingsControl

    'UserControl overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents grpDays As System.Windows.Forms.GroupBox
    Friend WithEvents label1 As System.Windows.Forms.Label
    Friend WithEvents nudDays As System.Windows.Forms.NumericUpDown

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Settings))
        Me.grpDays = New System.Windows.Forms.GroupBox
        Me.label1 = New System.Windows.Forms.Label
        Me.nudDays = New System.Windows.Forms.NumericUpDown
        Me.grpDays.SuspendLayout()
        CType(Me.nudDays, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'label1
        '
        resources.ApplyResources(Me.label1, "label1")
        Me.label1.Name = "label1"
        '
        'nudDays
        '
        resources.ApplyResources(Me.nudDays, "nudDays")
        Me.nudDays.Maximum = New Decimal(New Integer() {7, 0, 0, 0})
        Me.nudDays.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudDays.Name = "nudDays"
        Me.nudDays.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'grpDays
        '
        Me.grpDays.Controls.Add(Me.nudDays)
        Me.grpDays.Controls.Add(Me.label1)
        Me.grpDays.FlatStyle = System.Windows.Forms.FlatStyle.System
        resources.ApplyResources(Me.grpDays, "grpDays")
        Me.grpDays.Name = "grpDays"
        Me.grpDays.TabStop = False
        '
        'Settings
        '
        Me.Controls.Add(Me.grpDays)
        resources.ApplyResources(Me, "$this")
        Me.Name = "Settings"
        Me.grpDays.ResumeLayout(False)
        CType(Me.nudDays, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
