' Keeps a list of saved driving-direction entries in an XML-backed DataSet. It shows them in a
' checkable list view with an optional text preview, and writes the checked entries to the iPod as
' notes. Construction loads the table from disk, or builds an empty one. The Add, Edit and Remove
' handlers change rows, then call Save and RefreshData so the file and the list stay in step. List
' rows find their data row through the id text in sub-item 1, and every method works on
' ds.Tables(0).
Imports System.IO
Imports System.Data
Imports System.Text
Imports System.Windows.Forms
Imports System.Resources
Imports System.Reflection
Imports Galsato.Mark.Springfield.Libraries.PluginLibrary

Public Class DirectionsYahooUS

#Region " Global Variables "

	''' <summary>
	''' Full path of the XML store, set in AfterInitialize and reused by every Save.
	''' </summary>
	Private dbFile As String
	''' <summary>
	''' Holds one table, reached everywhere as Tables(0), so renaming the table in UpgradeData does
	''' not break any lookup.
	''' </summary>
	Private ds As DataSet
	Private textRes As ResourceManager = New ResourceManager("Galsato.Mark.Springfield.Plugins.DirectionsYahooUSPlugin.AppText", Assembly.GetExecutingAssembly)

#End Region

	Public Sub New()
		MyBase.New()

		'This call is required by the Windows Form Designer.
		InitializeComponent()

		'Add any initialization after the InitializeComponent() call

		AfterInitialize()
	End Sub

#Region " Private Methods "

	Private Sub AfterInitialize()
		ds = New DataSet

		dbFile = Me.DataPath & "\Directions_USA_CAN.xml"
		' Reading with ReadSchema restores the column types, so id comes back as Int32 and sync as
		' Boolean.
		If File.Exists(dbFile) Then
			ds.ReadXml(dbFile, XmlReadMode.ReadSchema)

			' Is this an older file?
			UpgradeData()
		Else
			Dim dt As DataTable
			dt = New DataTable("v" & Me.ProductVersion.Replace(".", "_"))
			dt.Columns.Add(New DataColumn("id", System.Type.GetType("System.Int32")))
			dt.Columns.Add(New DataColumn("description", System.Type.GetType("System.String")))
			dt.Columns.Add(New DataColumn("fromaddress", System.Type.GetType("System.String")))
			dt.Columns.Add(New DataColumn("fromcsz", System.Type.GetType("System.String")))
			dt.Columns.Add(New DataColumn("fromcountry", System.Type.GetType("System.String")))
			dt.Columns.Add(New DataColumn("toaddress", System.Type.GetType("System.String")))
			dt.Columns.Add(New DataColumn("tocsz", System.Type.GetType("System.String")))
			dt.Columns.Add(New DataColumn("tocountry", System.Type.GetType("System.String")))
			dt.Columns.Add(New DataColumn("startfrom", System.Type.GetType("System.String")))
			dt.Columns.Add(New DataColumn("arriveat", System.Type.GetType("System.String")))
			dt.Columns.Add(New DataColumn("distance", System.Type.GetType("System.String")))
			dt.Columns.Add(New DataColumn("traveltime", System.Type.GetType("System.String")))
			dt.Columns.Add(New DataColumn("directions", System.Type.GetType("System.String")))
			dt.Columns.Add(New DataColumn("sync", System.Type.GetType("System.Boolean")))

			' The new table is not written here; the file first appears on the first Save.
			ds.Tables.Add(dt)
		End If
	End Sub

	Private Sub DirectionsYahooUS_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
		RefreshData()
	End Sub

	Private Sub UpgradeData()
		Dim CurrentVersion As String = "v" & Me.ProductVersion.Replace(".", "_")

		' Only the table name changes, and the file is rewritten only when the stored name differs
		' from the running version.
		If ds.Tables(0).TableName <> CurrentVersion Then
			ds.Tables(0).TableName = CurrentVersion
			Save()
		End If
	End Sub

	Private Sub Save()
		ds.WriteXml(dbFile, XmlWriteMode.WriteSchema)
	End Sub

	Public Overrides Sub AddButtonClicked()
		Dim p As Parameters = New Parameters
		If p.ShowDialog() = DialogResult.OK Then
			Dim id As Integer = 0
			' An empty filter sorted by id DESC puts the largest id first, and Item(0) is the id
			' column because it was added first. With ids 1, 2 and 5 the new id is 6; with no rows
			' it is 1.
			Dim drs() As DataRow = ds.Tables(0).Select("", "id DESC")
			If drs.Length > 0 Then
				id = Convert.ToInt32(drs(0).Item(0))
			End If
			id += 1

			Dim dr As DataRow = ds.Tables(0).NewRow
			dr("id") = id
			dr("description") = p.Description
			dr("fromaddress") = p.FromAddress
			dr("fromcsz") = p.FromCSZ
			dr("fromcountry") = p.FromCountry
			dr("toaddress") = p.ToAddress
			dr("tocsz") = p.ToCSZ
			dr("tocountry") = p.ToCountry
			dr("startfrom") = p.StartFrom
			dr("arriveat") = p.ArriveAt
			dr("distance") = p.Distance
			dr("traveltime") = p.TravelTime
			dr("directions") = p.DrivingDirections
			' New entries start checked, so they are included in the next Synchronize.
			dr("sync") = True
			ds.Tables(0).Rows.Add(dr)

			Save()

			RefreshData()
		End If
		' The dialog is disposed whether or not it was confirmed.
		p.Dispose()
	End Sub

	Private Sub RefreshData()
		Dim CurrentItem As Boolean = False
		lvwItems.Items.Clear()
		For Each dr As DataRow In ds.Tables(0).Rows
			' The first column holds only the checkbox; sub-item 1 carries the id that the other
			' handlers parse to find the row.
			Dim lvi As New ListViewItem("")
			lvi.SubItems.Add(dr("id").ToString)
			lvi.SubItems.Add(dr("description").ToString)
			lvi.Checked = Convert.ToBoolean(dr("sync"))

			' Rows alternate in colour: the first is white, the second light blue, and so on.
			If CurrentItem Then
				lvi.BackColor = Color.FromArgb(237, 243, 254)
			Else
				lvi.BackColor = Color.White
			End If
			CurrentItem = Not CurrentItem

			' Sub-items take the item's back colour, so each band spans the whole row.
			lvi.UseItemStyleForSubItems = True

			lvwItems.Items.Add(lvi)
		Next
	End Sub

	Public Overrides Sub RemoveDataFromiPod()
		' Deletes the same notes folder that Synchronize writes to, before the base class runs its
		' own removal.
		RemoveAllData()
		MyBase.RemoveDataFromiPod()
	End Sub

	Public Overrides Sub RemoveButtonClicked()
		If lvwItems.SelectedItems.Count > 0 Then
			' Only the first selected item is acted on.
			Dim id As Integer = Int32.Parse(lvwItems.SelectedItems(0).SubItems(1).Text)
			Dim dr() As DataRow = ds.Tables(0).Select("id = " & id.ToString)

			If dr.Length > 0 Then
				If MessageBox.Show(String.Format(textRes.GetString("MSG_CONFIRM_REMOVE"), dr(0)("description").ToString), Application.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
					' After the delete, Save writes the file and RefreshData rebuilds the list so
					' its items match the table again.
					dr(0).Delete()
					Save()

					RefreshData()
				End If
			End If
		End If
	End Sub

	Private Sub lvwItems_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles lvwItems.ItemCheck
		' e.NewValue is the state about to be applied; it is stored as the row's sync flag and
		' saved at once, so each toggle rewrites the file.
		Dim id As Integer = Int32.Parse(lvwItems.Items(e.Index).SubItems(1).Text)
		Dim dr() As DataRow = ds.Tables(0).Select("id = " & id.ToString)

		If dr.Length > 0 Then
			dr(0).Item("sync") = e.NewValue
			Save()
		End If
	End Sub

	Private Sub lvwItems_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwItems.Resize
		Libraries.PluginLibrary.Utilities.ResizeLastListViewColumn(lvwItems)
	End Sub

	Private Sub RemoveAllData()
		' The folder name must match the one used in Synchronize.
		Note.DeleteNoteDirectory(iPodDrive, "Directions - US + Canada")
	End Sub

	Public Overrides Function GetSettingsControl() As Libraries.PluginLibrary.PluginSettingsControl
		Dim sc As Settings = New Settings
		Return sc
	End Function

	Public Overrides Sub Synchronize()
		Dim cnt As Integer = 0
		Dim maxAmount As Integer = 0

		Try
			' A first pass counts checked rows to set the progress maximum.
			For Each dr As DataRow In ds.Tables(0).Rows
				If Convert.ToBoolean(dr.Item("sync")) Then
					maxAmount += 1
				End If
			Next
			OnProgressStart(textRes.GetString("MSG_SYNCHRONIZING"), textRes.GetString("MSG_SYNC_DIRECTIONS"), 0, maxAmount, cnt, True)

			' Clearing the folder first means entries unchecked since the last sync do not stay on
			' the device.
			Note.DeleteNoteDirectory(iPodDrive, "Directions - US + Canada")

			For Each dr As DataRow In ds.Tables(0).Rows
				' After cancelling, the loop still runs to the end but skips every row, so cnt
				' counts only notes sent.
				If Not ProgressCancelled Then
					If Convert.ToBoolean(dr.Item("sync")) Then
						cnt += 1
						OnProgressUpdate(textRes.GetString("MSG_SYNC_DIRECTIONS") & vbCrLf & vbCrLf & dr.Item("description").ToString, cnt)

						Dim sb As StringBuilder = New StringBuilder

						' The note layout differs from the preview, adding extra blank lines and a
						' dashed separator before the directions.
						sb.Append("Starting from: " + dr.Item("startfrom") + vbCrLf + vbCrLf)
						sb.Append("Arriving at: " + dr.Item("arriveat") + vbCrLf + vbCrLf)
						sb.Append("Distance: " + dr.Item("distance") + vbCrLf + vbCrLf)
						sb.Append("Travel Time: " + dr.Item("traveltime") + vbCrLf)
						sb.Append("" + vbCrLf)
						sb.Append("------------------------------" + vbCrLf)
						sb.Append(dr.Item("directions") + vbCrLf)

						' The description becomes the note's title.
						Note.TransferNoteToiPod(iPodDrive, CStr(dr.Item("description")), sb.ToString, "Directions - US + Canada")
					End If
				End If
			Next
		Catch ex As Exception
			' Errors are logged rather than raised; Finally closes the progress display in either
			' case.
			LogFile.WriteLog("DirectionsYahooUSPlugin.DirectionsYahooUS.Synchronize", ex.Message, True, True)
		Finally
			OnProgressStop()
		End Try
	End Sub

	Private Sub DisplayPreview()
		Try
			' With the preview hidden, nothing is done and the text box keeps its old content.
			If ShowPreview Then
				txtPreview.Text = ""

				If lvwItems.SelectedItems.Count > 0 Then
					' The wait cursor is reset in Finally, even when building the text fails.
					Cursor.Current = Cursors.WaitCursor
					Dim id As String = lvwItems.SelectedItems(0).SubItems(1).Text
					Dim dr() As DataRow = ds.Tables(0).Select("id = " & id)
					If dr.Length > 0 Then
						Dim sb As StringBuilder = New StringBuilder

						sb.Append("Starting from: " + dr(0).Item("startfrom") + vbCrLf)
						sb.Append("Arriving at: " + dr(0).Item("arriveat") + vbCrLf)
						sb.Append("Distance: " + dr(0).Item("distance") + vbCrLf)
						sb.Append("Travel Time: " + dr(0).Item("traveltime") + vbCrLf)
						sb.Append("" + vbCrLf)
						sb.Append(dr(0).Item("directions") + vbCrLf)
						txtPreview.Text = sb.ToString()
					End If
				End If
			End If
		Catch ex As Exception
			LogFile.WriteLog("DirectionsYahooUSPlugin.DirectionsYahooUS.DisplayPreview", ex.Message, True, True)
		Finally
			Cursor.Current = Cursors.Default
		End Try
	End Sub

	Private Sub lvwItems_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwItems.SelectedIndexChanged
		DisplayPreview()
	End Sub

	Protected Overrides Sub ShowPreviewChanged()
		' The preview box and splitter are shown or hidden together; when hidden, the list fills
		' the whole area.
		txtPreview.Visible = ShowPreview
		splSpitter.Visible = ShowPreview
		If ShowPreview Then
			lvwItems.Dock = DockStyle.Top
		Else
			lvwItems.Dock = DockStyle.Fill
		End If
	End Sub

	Public Overrides Sub EditButtonClicked()
		' The dialog is pre-filled only with the address fields. On OK, the trip fields it returns
		' overwrite the stored ones.
		Dim p As Parameters = New Parameters
		Try
			If lvwItems.SelectedItems.Count > 0 Then
				Dim id As String = lvwItems.SelectedItems(0).SubItems(1).Text
				Dim dr() As DataRow = ds.Tables(0).Select("id = " & id)
				If dr.Length > 0 Then
					p.Description = CStr(dr(0).Item("description"))
					p.FromAddress = CStr(dr(0).Item("fromaddress"))
					p.FromCSZ = CStr(dr(0).Item("fromcsz"))
					p.FromCountry = CStr(dr(0).Item("fromcountry"))
					p.ToAddress = CStr(dr(0).Item("toaddress"))
					p.ToCSZ = CStr(dr(0).Item("tocsz"))
					p.ToCountry = CStr(dr(0).Item("tocountry"))

					If p.ShowDialog = DialogResult.OK Then
						dr(0).Item("description") = p.Description
						dr(0).Item("fromaddress") = p.FromAddress
						dr(0).Item("fromcsz") = p.FromCSZ
						dr(0).Item("fromcountry") = p.FromCountry
						dr(0).Item("toaddress") = p.ToAddress
						dr(0).Item("tocsz") = p.ToCSZ
						dr(0).Item("tocountry") = p.ToCountry
						dr(0).Item("startfrom") = p.StartFrom
						dr(0).Item("arriveat") = p.ArriveAt
						dr(0).Item("distance") = p.Distance
						dr(0).Item("traveltime") = p.TravelTime
						dr(0).Item("directions") = p.DrivingDirections
						Save()

						RefreshData()
					End If
				End If
			End If
		Catch ex As Exception
			LogFile.WriteLog("DirectionsYahooUSPlugin.DirectionsYahooUS.EditButtonClicked", ex.Message, True, True)
		End Try
		' Disposal sits after the Try block, so it also runs when an exception was caught and
		' logged.
		p.Dispose()
	End Sub

#End Region

End Class
