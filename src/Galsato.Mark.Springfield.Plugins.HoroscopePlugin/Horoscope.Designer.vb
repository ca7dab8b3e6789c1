Imports Galsato.Mark.Springfield.Libraries.PluginLibrary

Partial Class Horoscope
    Inherits InternetPlugin

#Region " Windows Form Designer generated code "

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents txtForecast As System.Windows.Forms.TextBox
    Friend WithEvents lvwSigns As System.Windows.Forms.ListView
    Friend WithEvents splSplitter As System.Windows.Forms.Splitter
    Friend WithEvents lstDates As System.Windows.Forms.ListBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents pnlDates As System.Windows.Forms.Panel
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Horoscope))
        Me.txtForecast = New System.Windows.Forms.TextBox
        Me.lvwSigns = New System.Windows.Forms.ListView
        Me.splSplitter = New System.Windows.Forms.Splitter
        Me.pnlDates = New System.Windows.Forms.Panel
        Me.lstDates = New System.Windows.Forms.ListBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.pnlDates.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtForecast
        '
        resources.ApplyResources(Me.txtForecast, "txtForecast")
        Me.txtForecast.Name = "txtForecast"
        Me.txtForecast.ReadOnly = True
        '
        'lvwSigns
        '
        Me.lvwSigns.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lvwSigns.CheckBoxes = True
        resources.ApplyResources(Me.lvwSigns, "lvwSigns")
        Me.lvwSigns.Name = "lvwSigns"
        Me.lvwSigns.UseCompatibleStateImageBehavior = False
        Me.lvwSigns.View = System.Windows.Forms.View.List
        '
        'splSplitter
        '
        Me.splSplitter.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.splSplitter, "splSplitter")
        Me.splSplitter.Name = "splSplitter"
        Me.splSplitter.TabStop = False
        '
        'pnlDates
        '
        Me.pnlDates.Controls.Add(Me.lstDates)
        Me.pnlDates.Controls.Add(Me.Label1)
        resources.ApplyResources(Me.pnlDates, "pnlDates")
        Me.pnlDates.Name = "pnlDates"
        '
        'lstDates
        '
        Me.lstDates.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.lstDates, "lstDates")
        Me.lstDates.Name = "lstDates"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label1.Name = "Label1"
        '
        'Horoscope
        '
        Me.ApplicationVersionRequired = "3.0.0.0"
        Me.CanSync = True
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.txtForecast)
        Me.Controls.Add(Me.pnlDates)
        Me.Controls.Add(Me.splSplitter)
        Me.Controls.Add(Me.lvwSigns)
        Me.HasSettingsControl = True
        Me.LoadByDefault = True
        Me.Name = "Horoscope"
        Me.PluginIcon = CType(resources.GetObject("$this.PluginIcon"), System.Drawing.Icon)
        Me.pnlDates.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

#End Region

End Class
