Partial Class MusicListing

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MusicListing))
        Me.sbcBrowser = New Galsato.Mark.Springfield.Libraries.PluginLibrary.SongBrowserControl
        Me.SuspendLayout()
        '
        'sbcBrowser
        '
        resources.ApplyResources(Me.sbcBrowser, "sbcBrowser")
        Me.sbcBrowser.iPod = Nothing
        Me.sbcBrowser.iPodDrive = Nothing
        Me.sbcBrowser.iPodMounted = False
        Me.sbcBrowser.isTouch = False
        Me.sbcBrowser.Name = "sbcBrowser"
        '
        'MusicListing
        '
        Me.ApplicationVersionRequired = "3.0.0.0"
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.sbcBrowser)
        Me.CustomButton1Icon = CType(resources.GetObject("$this.CustomButton1Icon"), System.Drawing.Icon)
        Me.LoadByDefault = True
        Me.Name = "MusicListing"
        Me.PluginIcon = CType(resources.GetObject("$this.PluginIcon"), System.Drawing.Icon)
        Me.RequiresCustomButton1 = True
        Me.RequiresiPod = True
        Me.WorksWithShuffle = True
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents sbcBrowser As Galsato.Mark.Springfield.Libraries.PluginLibrary.SongBrowserControl

End Class
