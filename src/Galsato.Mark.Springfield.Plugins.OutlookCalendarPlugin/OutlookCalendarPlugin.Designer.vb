Partial Class OutlookCalendar
    Inherits Galsato.Mark.Springfield.Libraries.PluginLibrary.OutlookPlugin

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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(OutlookCalendar))
        Me.ofcFolders = New Galsato.Mark.Springfield.Libraries.PluginLibrary.OutlookFolderControl
        Me.splSplitter = New System.Windows.Forms.Splitter
        Me.xdgAppointments = New Galsato.Mark.Springfield.CustomControls.DataGridEx
        Me.DataGridTableStyle1 = New System.Windows.Forms.DataGridTableStyle
        Me.cDummy = New System.Windows.Forms.DataGridTextBoxColumn
        Me.cSubject = New System.Windows.Forms.DataGridTextBoxColumn
        Me.cStartTime = New System.Windows.Forms.DataGridTextBoxColumn
        Me.cEndTime = New System.Windows.Forms.DataGridTextBoxColumn
        CType(Me.xdgAppointments, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ofcFolders
        '
        Me.ofcFolders.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.ofcFolders, "ofcFolders")
        Me.ofcFolders.Name = "ofcFolders"
        Me.ofcFolders.OutlookApp = Nothing
        Me.ofcFolders.OutlookItemType = Outlook.OlItemType.olAppointmentItem
        Me.ofcFolders.OutlookNS = Nothing
        '
        'splSplitter
        '
        Me.splSplitter.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.splSplitter, "splSplitter")
        Me.splSplitter.Name = "splSplitter"
        Me.splSplitter.TabStop = False
        '
        'xdgAppointments
        '
        Me.xdgAppointments.AllowMutliSelect = True
        Me.xdgAppointments.BackgroundColor = System.Drawing.SystemColors.Window
        Me.xdgAppointments.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.xdgAppointments.CaptionVisible = False
        Me.xdgAppointments.DataMember = ""
        resources.ApplyResources(Me.xdgAppointments, "xdgAppointments")
        Me.xdgAppointments.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.xdgAppointments.Name = "xdgAppointments"
        Me.xdgAppointments.ResizeLastColumn = True
        Me.xdgAppointments.TableStyles.AddRange(New System.Windows.Forms.DataGridTableStyle() {Me.DataGridTableStyle1})
        '
        'DataGridTableStyle1
        '
        Me.DataGridTableStyle1.AlternatingBackColor = System.Drawing.Color.FromArgb(CType(CType(237, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.DataGridTableStyle1.DataGrid = Me.xdgAppointments
        Me.DataGridTableStyle1.GridColumnStyles.AddRange(New System.Windows.Forms.DataGridColumnStyle() {Me.cDummy, Me.cSubject, Me.cStartTime, Me.cEndTime})
        Me.DataGridTableStyle1.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGridTableStyle1.MappingName = "appointment"
        Me.DataGridTableStyle1.RowHeadersVisible = False
        '
        'cDummy
        '
        Me.cDummy.Format = ""
        Me.cDummy.FormatInfo = Nothing
        resources.ApplyResources(Me.cDummy, "cDummy")
        Me.cDummy.ReadOnly = True
        '
        'cSubject
        '
        Me.cSubject.Format = ""
        Me.cSubject.FormatInfo = Nothing
        resources.ApplyResources(Me.cSubject, "cSubject")
        Me.cSubject.ReadOnly = True
        '
        'cStartTime
        '
        Me.cStartTime.Format = "g"
        Me.cStartTime.FormatInfo = Nothing
        resources.ApplyResources(Me.cStartTime, "cStartTime")
        Me.cStartTime.ReadOnly = True
        '
        'cEndTime
        '
        Me.cEndTime.Format = "g"
        Me.cEndTime.FormatInfo = Nothing
        resources.ApplyResources(Me.cEndTime, "cEndTime")
        Me.cEndTime.ReadOnly = True
        '
        'OutlookCalendar
        '
        Me.ApplicationVersionRequired = "3.0.0.0"
        Me.CanSync = True
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.xdgAppointments)
        Me.Controls.Add(Me.splSplitter)
        Me.Controls.Add(Me.ofcFolders)
        Me.HasSettingsControl = True
        Me.LoadByDefault = True
        Me.Name = "OutlookCalendar"
        Me.PluginIcon = CType(resources.GetObject("$this.PluginIcon"), System.Drawing.Icon)
        CType(Me.xdgAppointments, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ofcFolders As Galsato.Mark.Springfield.Libraries.PluginLibrary.OutlookFolderControl
    Friend WithEvents splSplitter As System.Windows.Forms.Splitter
    Friend WithEvents xdgAppointments As Galsato.Mark.Springfield.CustomControls.DataGridEx
    Friend WithEvents DataGridTableStyle1 As System.Windows.Forms.DataGridTableStyle
    Friend WithEvents cSubject As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents cStartTime As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents cEndTime As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents cDummy As System.Windows.Forms.DataGridTextBoxColumn

End Class
