' Shows a dialog that lists plugins with their icons and displays the chosen plugin's settings
' control in a panel. Callers add plugins with AddPlugin before showing the form, and may mark one
' as the start selection. On Load that item is selected, which fires the selection handler that
' sets the header text and icon and embeds the plugin's settings control. OK saves every control
' in the panel and closes with an OK result, while Cancel closes with a Cancel result.
Imports Galsato.Mark.Springfield.Libraries.PluginLibrary

Partial Public Class Settings

#Region " Klassenvariablen "
    Private Shared textRes As New System.Resources.ResourceManager("Galsato.Mark.Springfield.Apps.Krusty.AppText", System.Reflection.Assembly.GetExecutingAssembly())

    ''' <summary>
    ''' Item index selected on Load. It stays 0 unless AddPlugin marks a plugin, and if several are
    ''' marked the last one wins.
    ''' </summary>
    Private startPluginIndex As Integer = 0
#End Region

#Region " Constructors "
    Public Sub New()
        MyBase.New()

        'Wird für die Windows Form-Designer-Unterstützung benötigt
        InitializeComponent()

    End Sub
#End Region

#Region " Methods "
    Public Sub AddPlugin(ByVal Plugin As BasePlugin, ByVal StartSelected As Boolean)
        Dim lviPlugin As New ListViewItem(Plugin.Caption)
        Dim pluginIcon As New Icon(Plugin.PluginIcon, imlPlugins.ImageSize)
        imlPlugins.Images.Add(pluginIcon)
        pluginIcon.Dispose()
        ' The icon was just appended, so Count - 1 pairs this item with its own image.
        lviPlugin.ImageIndex = imlPlugins.Images.Count - 1
        lviPlugin.Tag = Plugin
        Dim lviAdded As ListViewItem = lvwPlugins.Items.Add(lviPlugin)
        If StartSelected = True Then
            Me.startPluginIndex = lviAdded.Index
        End If
    End Sub
#End Region

#Region " Eventhandlers "
    Private Sub lvwPlugins_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwPlugins.SelectedIndexChanged
        Dim lviSelected As ListViewItem
        Dim pluginSelected As BasePlugin
        Dim ctlSettings As PluginSettingsControl

        ' Clearing the selection also raises this event, and then the header and panel are left
        ' unchanged.
        If MyClass.lvwPlugins.SelectedItems.Count > 0 Then
            'retreive selected plugin
            lviSelected = MyClass.lvwPlugins.SelectedItems(0)
            pluginSelected = CType(lviSelected.Tag, BasePlugin)
            Me.lblPluginInfo.Text = pluginSelected.Caption & " " & textRes.GetString("TXT_SETTINGS")
            Dim oldImage As Image = Me.lblPluginInfo.Image
            ' The header icon is square, sized to the label height, and the previous image is
            ' disposed only after it has been replaced.
            Using headerIcon As New Icon(pluginSelected.PluginIcon, Me.lblPluginInfo.Height, Me.lblPluginInfo.Height)
                Me.lblPluginInfo.Image = headerIcon.ToBitmap
            End Using
            If oldImage IsNot Nothing Then oldImage.Dispose()

            'try to create a settings control
            ctlSettings = pluginSelected.GetSettingsControl
            If ctlSettings Is Nothing = False Then
                'Settings exist for this plugin
                'embed settings control in Panel and show
                ctlSettings.Parent = Me.pnlSettings
                ctlSettings.BringToFront()
                ctlSettings.Show()
                Me.pnlSettings.Visible = True
            Else
                'No Settings for this plugin
                Me.pnlSettings.Visible = False
            End If
        End If
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim ctlSettings As PluginSettingsControl

        Try
            'gather data from settings controls
            For Each ctlSettings In Me.pnlSettings.Controls
                ctlSettings.Save()
            Next

            'close dialog with "OK"-result
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        Catch exc As Exception
            ' On a failed save the dialog stays open and DialogResult is not set.
            MessageBox.Show(exc.Message(), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        End Try
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        'close dialog with "CANCEL"-result
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub Settings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Me.lvwPlugins.Items.Count > 0 Then
            ' Setting Selected raises SelectedIndexChanged, so the start plugin's settings appear
            ' when the dialog opens.
            Me.lvwPlugins.Items(Me.startPluginIndex).Selected = True
        End If
    End Sub
#End Region

End Class
