' Lets the user choose which plugins load, via a checked list in a dialog. On load, each row of
' the plugin table has its assembly loaded from its path and its class created as a BasePlugin,
' which supplies the icon, caption, description and version shown. The instance is kept in the
' item's Tag. Defaults resets checks from each plugin's LoadByDefault, and OK writes every item's
' check state back by plugin name before closing.
Imports Galsato.Mark.Springfield.Libraries.PluginLibrary

Public Class SelectPlugin
    ''''''''''''''''''''''''''''MODULE LEVEL VARIABLES'''''''''''''''''''
    Private pluginLib As New Plugin()
    ''' <summary>
    ''' Cleared at load and set by ItemCheck; callers read it through ChangesMade.
    ''' </summary>
    Private _ChangesMade As Boolean = False

    ''''''''''''''''''''''''''''EVENT HANDLERS'''''''''''''''''''''''''''
    Private Sub SelectPlugin_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        _ChangesMade = False
        Dim dt As DataTable = pluginLib.GetPluginTable()

        Dim shade As Boolean = False
        Dim row As DataRow
        ' An empty filter selects all rows, sorted by the name column.
        For Each row In dt.Select("", "name")
            Dim ds As String = row("assemblypath").ToString
            Dim cn As String = row("classname").ToString

            Dim asm As System.Reflection.Assembly = System.Reflection.Assembly.LoadFrom(ds)
            Dim objBase As BasePlugin = CType(asm.CreateInstance(cn), BasePlugin)

            ' The icon is scaled to the image list's size and disposed once added.
            Dim bm As Icon = New Icon(objBase.PluginIcon, imlPlugins.ImageSize)
            imlPlugins.Images.Add(bm)
            bm.Dispose()
            ' The image just added is the last one, so its index is Count minus one.
            Dim imageindex As Integer = imlPlugins.Images.Count - 1

            Dim lvi As New ListViewItem("")
            lvi.SubItems.Add(row("name").ToString)
            lvi.SubItems.Add(objBase.Caption)
            lvi.SubItems.Add(objBase.ShortDescription)
            lvi.SubItems.Add(CType(objBase, Windows.Forms.Control).ProductVersion)
            lvi.Checked = Convert.ToBoolean(row("load"))
            lvi.ImageIndex = imageindex
            lvi.Tag = objBase
            ' Alternate rows get a light shade, starting with white.
            If shade = True Then
                lvi.BackColor = Color.FromArgb(237, 243, 254)
            Else
                lvi.BackColor = Color.White
            End If
            shade = Not (shade)
            lvwPlugins.Items.Add(lvi)
        Next
    End Sub

    Private Sub btnDefaults_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDefaults.Click
        Dim lvi As ListViewItem
        For Each lvi In lvwPlugins.Items
            ' An item whose Tag cannot be cast keeps its current check.
            Try
                Dim objBase As BasePlugin = CType(lvi.Tag, BasePlugin)
                lvi.Checked = objBase.LoadByDefault
            Catch ex As Exception

            End Try
        Next
    End Sub


    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim lvi As ListViewItem
        For Each lvi In lvwPlugins.Items
            ' SubItems(1) holds the table's name from load, used as the update key.
            Dim name As String = lvi.SubItems(1).Text
            Dim bLoad As Boolean = lvi.Checked
            pluginLib.UpdatePluginLoadStatus(name, bLoad)
        Next

        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub lvwPlugins_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwPlugins.Resize
        Utilities.ResizeLastListViewColumn(lvwPlugins)
    End Sub

    Private Sub lvwPlugins_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles lvwPlugins.ItemCheck
        _ChangesMade = True
    End Sub

    Public ReadOnly Property ChangesMade() As Boolean
        Get
            Return _ChangesMade
        End Get
    End Property

End Class
