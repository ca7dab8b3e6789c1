Imports Galsato.Mark.Springfield.Libraries.PluginLibrary

Partial Class Settings
    Inherits PluginSettingsControl

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If

        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents radBoth As System.Windows.Forms.RadioButton
    Friend WithEvents radByMovie As System.Windows.Forms.RadioButton
    Friend WithEvents radByTheater As System.Windows.Forms.RadioButton
    Friend WithEvents label3 As System.Windows.Forms.Label
    Friend WithEvents grpOrg As System.Windows.Forms.GroupBox

    'Required by the Windows.Forms Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows.Forms Form Designer
    'It can be modified using the Windows.Forms Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Settings))
        Me.radBoth = New System.Windows.Forms.RadioButton()
        Me.radByMovie = New System.Windows.Forms.RadioButton()
        Me.radByTheater = New System.Windows.Forms.RadioButton()
        Me.label3 = New System.Windows.Forms.Label()
        Me.grpOrg = New System.Windows.Forms.GroupBox()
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
        'grpOrg
        '
        Me.grpOrg.Controls.Add(Me.radByMovie)
        Me.grpOrg.Controls.Add(Me.radByTheater)
        Me.grpOrg.Controls.Add(Me.radBoth)
        Me.grpOrg.Controls.Add(Me.label3)
        Me.grpOrg.FlatStyle = System.Windows.Forms.FlatStyle.System
        resources.ApplyResources(Me.grpOrg, "grpOrg")
        Me.grpOrg.Name = "grpOrg"
        Me.grpOrg.TabStop = False
        '
        'Settings
        '
        Me.Controls.Add(Me.grpOrg)
        Me.Name = "Settings"
        Me.grpOrg.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
