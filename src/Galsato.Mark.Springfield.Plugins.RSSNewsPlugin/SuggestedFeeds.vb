' Loads an embedded XML list of suggested feeds into a DataSet when the form loads and shows one
' list view row per feed. Checking a row flags the matching data row through an added "selected"
' column, and GetNewFeedTable returns only the flagged rows. ds is created only in the load
' handler, so that handler must run before checks or GetNewFeedTable.
Option Strict On
Option Explicit On 

Imports System.Data
Imports System.IO
Imports System.Xml
Imports Galsato.Mark.Springfield.Libraries.PluginLibrary

Public Class SuggestedFeeds

	Private ds As DataSet

	Public Sub New()
		MyBase.New()

		'This call is required by the Windows Form Designer.
		InitializeComponent()

		'Add any initialization after the InitializeComponent() call

	End Sub

	Private Sub SuggestedFeeds_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		Dim stream As Stream = System.Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream("Galsato.Mark.Springfield.Plugins.RSSNewsPlugin.Suggestions.xml")

		If stream IsNot Nothing Then
			Dim doToggle As Boolean = False
			Try
				ds = New DataSet
				ds.ReadXml(stream)
				ds.Tables(0).Columns.Add("selected", System.Type.GetType("System.Boolean"))
				Dim dr As DataRow
				For Each dr In ds.Tables(0).Rows
					dr("selected") = False
					' The first column is left blank, so the url lands at subitem index 1, which
					' the check handler reads.
					Dim it As ListViewItem = New ListViewItem("")
					it.SubItems.Add(dr("url").ToString)
					it.SubItems.Add(dr("category").ToString)
					it.SubItems.Add(dr("title").ToString)
					' The flag flips each pass, so rows 0, 2 and 4 are white and rows 1 and 3 are
					' light blue.
					If (doToggle) Then
						it.BackColor = System.Drawing.Color.FromArgb(237, 243, 254)
					Else
						it.BackColor = System.Drawing.Color.White
					End If
					doToggle = Not doToggle
					lvwItems.Items.Add(it)
				Next
			Catch ex As Exception
				LogFile.WriteLog("RSSNewsPlugin.SuggestedFeeds.Init", ex.Message, True, True)
			Finally
				stream.Dispose()
			End Try
		End If
	End Sub

	Private Sub lvwItems_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwItems.Resize
		Utilities.ResizeLastListViewColumn(lvwItems)
	End Sub

	Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click
		Me.DialogResult = Windows.Forms.DialogResult.Cancel
		Me.Close()
	End Sub


	Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click
		Me.DialogResult = Windows.Forms.DialogResult.OK
		Me.Close()
	End Sub

	Public Function GetNewFeedTable() As DataTable
		' Clone copies only the columns, "selected" included, so the loop adds just the chosen
		' rows.
		Dim newTable As DataTable = ds.Tables(0).Clone
		Dim dr As DataRow
		For Each dr In ds.Tables(0).Rows
			If (Convert.ToBoolean(dr("selected"))) Then
				newTable.Rows.Add(dr.ItemArray)
			End If
		Next
		Return newTable
	End Function

	Private Sub lvwItems_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles lvwItems.ItemCheck
		' Get URL
		Dim url As String = lvwItems.Items(e.Index).SubItems(1).Text
		' Doubling quotes keeps a url such as it's valid inside the filter string; only the first
		' matching row is updated.
		Dim rows() As DataRow = ds.Tables(0).Select("url = '" + url.ToString.Replace("'", "''") + "'")
		If rows.Length > 0 Then
			rows(0)("selected") = e.NewValue
		End If

	End Sub
End Class
