Partial Class Settings
    Inherits Libraries.PluginLibrary.PluginSettingsControl

    'UserControl overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents radBoth As System.Windows.Forms.RadioButton
    Friend WithEvents radByMovie As System.Windows.Forms.RadioButton
    Friend WithEvents radByTheater As System.Windows.Forms.RadioButton
    Friend WithEvents label3 As System.Windows.Forms.Label
    Friend WithEvents nudDays As System.Windows.Forms.NumericUpDown
    Friend WithEvents label2 As System.Windows.Forms.Label
    Friend WithEvents grpDays As System.Windows.Forms.GroupBox
    Friend WithEvents grpOrg As System.Windows.Forms.GroupBox

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Settings))
        Me.radBoth = New System.Windows.Forms.RadioButton
        Me.radByMovie = New System.Windows.Forms.RadioButton
        Me.radByTheater = New System.Windows.Forms.RadioButton
        Me.label3 = New System.Windows.Forms.Label
        Me.nudDays = New System.Windows.Forms.NumericUpDown
        Me.label2 = New System.Windows.Forms.Label
        Me.grpDays = New System.Windows.Forms.GroupBox
        Me.grpOrg = New System.Windows.Forms.GroupBox
        CType(Me.nudDays, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpDays.SuspendLayout()
        Me.grpOrg.SuspendLayout()
        Me.SuspendLayout()
        '
        'radBoth
        '
        resources.ApplyResources(Me.radBoth, "radBoth")
        Me.radBoth.Name = "radBoth"
        '
        'radByMovie
        '
        resources.ApplyResources(Me.radByMovie, "radByMovie")
        Me.radByMovie.Name = "radByMovie"
        '
        'radByTheater
        '
        resources.ApplyResources(Me.radByTheater, "radByTheater")
        Me.radByTheater.Name = "radByTheater"
        '
        'label3
        '
        resources.ApplyResources(Me.label3, "label3")
        Me.label3.Name = "label3"
        '
        'nudDays
        '
        resources.ApplyResources(Me.nudDays, "nudDays")
        Me.nudDays.Maximum = New Decimal(New Integer() {14, 0, 0, 0})
        Me.nudDays.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudDays.Name = "nudDays"
        Me.nudDays.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'label2
        '
        resources.ApplyResources(Me.label2, "label2")
        Me.label2.Name = "label2"
        '
        'grpDays
        '
        Me.grpDays.Controls.Add(Me.nudDays)
        Me.grpDays.Controls.Add(Me.label2)
        Me.grpDays.FlatStyle = System.Windows.Forms.FlatStyle.System
        resources.ApplyResources(Me.grpDays, "grpDays")
        Me.grpDays.Name = "grpDays"
        Me.grpDays.TabStop = False
        '
        'grpOrg
        '
        Me.grpOrg.Controls.Add(Me.radBoth)
        Me.grpOrg.Controls.Add(Me.radByMovie)
        Me.grpOrg.Controls.Add(Me.radByTheater)
        Me.grpOrg.Controls.Add(Me.label3)
        Me.grpOrg.FlatStyle = System.Windows.Forms.FlatStyle.System
        resources.ApplyResources(Me.grpOrg, "grpOrg")
        Me.grpOrg.Name = "grpOrg"
        Me.grpOrg.TabStop = False
        '
        'Settings
        '
        Me.Controls.Add(Me.grpOrg)
        Me.Controls.Add(Me.grpDays)
        Me.Name = "Settings"
        CType(Me.nudDays, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpDays.ResumeLayout(False)
        Me.grpOrg.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
