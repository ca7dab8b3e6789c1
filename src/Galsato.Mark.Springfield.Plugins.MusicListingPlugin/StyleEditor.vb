' Lets the user choose a font and colour for each element of the exported music listing, and a
' background colour and title for the listing. It shows each choice on a sample label, stores the
' choices in the settings store, and can render a preview. AfterInitialize loads the saved values,
' or built-in defaults, into the parallel itemFont and itemColor arrays, indexed by the item
' constants. The combo box and the style button read and update those arrays. SaveSettings writes
' them back; both OK and Preview call it first, and nothing further happens if it fails. Preview
' then writes the sample songs to an HTML file in the temp folder and opens it.
Imports Galsato.Mark.Springfield.Libraries.PluginLibrary

Imports System.ComponentModel
Imports System.Data
Imports System.Drawing
Imports System.IO
Imports System.Resources
Imports System.Threading
Imports System.Runtime.Serialization.Formatters.Binary


Public Class StyleEditor
    Inherits System.Windows.Forms.Form

#Region "Form Declarations"

    ''' <summary>
    ''' Looks up localized display strings, such as the combo box labels and the empty-field
    ''' placeholder, from the AppText resources embedded in this assembly.
    ''' </summary>
    Private textRes As New ResourceManager("Galsato.Mark.Springfield.Plugins.MusicListingPlugin.AppText", _
                                            System.Reflection.Assembly.GetExecutingAssembly)

    ''' <summary>
    ''' Item indices shared by the itemFont and itemColor arrays and stored as the combo box values.
    ''' Index 0 is the background, which only ever gets a colour, never a font.
    ''' </summary>
    Private Const BACKGROUND As Integer = 0
    Private Const TITLE As Integer = 1
    Private Const SUBTITLE As Integer = 2
    Private Const GENRE As Integer = 3
    Private Const ARTIST As Integer = 4
    Private Const ALBUM As Integer = 5
    Private Const SONG As Integer = 6
    Private Const YEAR As Integer = 7
    Private Const BITRATE As Integer = 8
    Private Const TRACK As Integer = 9
    Private Const FONTSIZE As Integer = 10
    Private Const RATING As Integer = 11
    Private Const PLAYCOUNT As Integer = 12
    Private Const ITEMCOUNT As Integer = 13

    ''' <summary>
    ''' Parallel arrays filled in AfterInitialize, with one slot per item constant. The style
    ''' dialogs edit them in memory and SaveSettings persists them.
    ''' </summary>
    Private itemFont() As Font
    Private itemColor() As Color
    ''' <summary>
    ''' The rows passed in by the caller. Preview replaces blank fields in them with placeholder
    ''' text, so the caller's rows see that change.
    ''' </summary>
    Private sampleSongs() As DataRow

    ''' <summary>
    ''' Each read and write in this form passes "Export Listing" as the first argument, with a
    ''' per-item key and, on reads, a default value.
    ''' </summary>
    Private settingsLib As New SettingsDB

#End Region

#Region " Constructor for this form "
    ''' <summary>
    ''' Builds the designer controls first, so the combo box, text box and sample label exist before
    ''' AfterInitialize fills them.
    ''' </summary>
    Public Sub New(ByVal SampleSongs() As DataRow)
        MyBase.New()

        '
        'The InitializeComponent() call is required for Windows Forms designer support.
        '
        InitializeComponent()

        'Insert all other constructor code under this line.
        AfterInitialize(SampleSongs)

   End Sub
#End Region

#Region "Private Methods"

    ''' <summary>
    ''' Fills the item list, then loads every colour and font from settings. Each colour and font
    ''' falls back to a default when no value is stored.
    ''' </summary>
    Private Sub AfterInitialize(ByVal PreviewSampleSongs() As DataRow)

        sampleSongs = PreviewSampleSongs

        'Item Fonts for Display
        itemFont = New Font(ITEMCOUNT) {}
        itemColor = New Color(ITEMCOUNT) {}
        ' In-memory table bound to the combo box: itemname is the localized label shown, and
        ' itemnum is the index into the style arrays.
        Dim datatableItems As New DataTable("items")
        datatableItems.Columns.Add("itemname", Type.GetType("System.String"))
        datatableItems.Columns.Add("itemnum", Type.GetType("System.Int32"))
        datatableItems.Rows.Add(New Object() {textRes.GetString("TXT_BACKGROUND"), 0})
        datatableItems.Rows.Add(New Object() {textRes.GetString("TXT_TITLE"), TITLE})
        datatableItems.Rows.Add(New Object() {textRes.GetString("TXT_SUBTITLE"), SUBTITLE})
        datatableItems.Rows.Add(New Object() {textRes.GetString("TXT_GENRE"), GENRE})
        datatableItems.Rows.Add(New Object() {textRes.GetString("TXT_ARTIST"), ARTIST})
        datatableItems.Rows.Add(New Object() {textRes.GetString("TXT_ALBUM"), ALBUM})
        datatableItems.Rows.Add(New Object() {textRes.GetString("TXT_SONG"), SONG})
        datatableItems.Rows.Add(New Object() {textRes.GetString("TXT_YEAR"), YEAR})
        datatableItems.Rows.Add(New Object() {textRes.GetString("TXT_BITRATE"), BITRATE})
        datatableItems.Rows.Add(New Object() {textRes.GetString("TXT_TRACK"), TRACK})
        datatableItems.Rows.Add(New Object() {textRes.GetString("TXT_SIZE"), FONTSIZE})
        datatableItems.Rows.Add(New Object() {textRes.GetString("TXT_RATING"), RATING})
        datatableItems.Rows.Add(New Object() {textRes.GetString("TEXT_PLAYCOUNT"), PLAYCOUNT})
        ' Setting DataSource before ValueMember raises SelectedIndexChanged while SelectedValue is
        ' still the row view itself. The handler below guards against that.
        cboItems.DataSource = datatableItems
        cboItems.DisplayMember = "itemname"
        cboItems.ValueMember = "itemnum"

        'Get Default Settings from Database
        txtListTitle.Text = _
            settingsLib.GetSetting("Export Listing", "ListingTitle", "iPod Music Listing")
        ' Colours are stored as the decimal string of their ARGB integer. For example, white is
        ' FFFFFFFF, stored as "-1", and Convert.ToInt32 plus FromArgb turn it back into opaque
        ' white. A non-numeric stored value makes Convert.ToInt32 throw here, and that exception
        ' is not caught in this method.
        itemColor(0) = _
            Color.FromArgb(Convert.ToInt32(settingsLib.GetSetting("Export Listing", "ListingBackground", Color.White.ToArgb.ToString)))
        itemColor(TITLE) = _
            Color.FromArgb(Convert.ToInt32(settingsLib.GetSetting("Export Listing", "ListingTitleColor", Color.Black.ToArgb.ToString)))
        itemColor(SUBTITLE) = _
            Color.FromArgb(Convert.ToInt32(settingsLib.GetSetting("Export Listing", "ListingSubtitleColor", Color.Black.ToArgb.ToString)))
        itemColor(GENRE) = _
            Color.FromArgb(Convert.ToInt32(settingsLib.GetSetting("Export Listing", "ListingGenreColor", Color.Navy.ToArgb.ToString)))
        itemColor(ARTIST) = _
            Color.FromArgb(Convert.ToInt32(settingsLib.GetSetting("Export Listing", "ListingArtistColor", Color.Maroon.ToArgb.ToString)))
        itemColor(ALBUM) = _
            Color.FromArgb(Convert.ToInt32(settingsLib.GetSetting("Export Listing", "ListingAlbumColor", Color.Green.ToArgb.ToString)))
        itemColor(SONG) = _
            Color.FromArgb(Convert.ToInt32(settingsLib.GetSetting("Export Listing", "ListingSongColor", Color.Black.ToArgb.ToString)))
        itemColor(YEAR) = _
            Color.FromArgb(Convert.ToInt32(settingsLib.GetSetting("Export Listing", "ListingYearColor", Color.Maroon.ToArgb.ToString)))
        itemColor(BITRATE) = _
            Color.FromArgb(Convert.ToInt32(settingsLib.GetSetting("Export Listing", "ListingBitrateColor", Color.Maroon.ToArgb.ToString)))
        itemColor(TRACK) = _
            Color.FromArgb(Convert.ToInt32(settingsLib.GetSetting("Export Listing", "ListingTrackColor", Color.Maroon.ToArgb.ToString)))
        itemColor(FONTSIZE) = _
            Color.FromArgb(Convert.ToInt32(settingsLib.GetSetting("Export Listing", "ListingSizeColor", Color.Maroon.ToArgb.ToString)))
        itemColor(RATING) = _
            Color.FromArgb(Convert.ToInt32(settingsLib.GetSetting("Export Listing", "ListingRatingColor", Color.Maroon.ToArgb.ToString)))
        itemColor(PLAYCOUNT) = _
            Color.FromArgb(Convert.ToInt32(settingsLib.GetSetting("Export Listing", "ListingPlaycountColor", Color.Maroon.ToArgb.ToString)))
        ' Fonts are stored as BinaryFormatter bytes encoded in Base64. An empty string means no
        ' font is saved for that item, which selects the Verdana default: 12pt for the title, 6pt
        ' for the subtitle, and 8pt for every other item.
        Dim serialFont As String
        ' A single formatter is reused for every font read below.
        Dim bF As New BinaryFormatter
        serialFont = settingsLib.GetSetting("Export Listing", "ListingTitleFont", "")
        If serialFont.Length > 0 Then
            itemFont(TITLE) = DirectCast(bF.Deserialize(New MemoryStream(Convert.FromBase64String(serialFont))), Font)
        Else
            itemFont(TITLE) = New Font("Verdana", 12, FontStyle.Regular)
        End If
        serialFont = settingsLib.GetSetting("Export Listing", "ListingSubtitleFont", "")
        If serialFont.Length > 0 Then
            itemFont(SUBTITLE) = DirectCast(bF.Deserialize(New MemoryStream(Convert.FromBase64String(serialFont))), Font)
        Else
            itemFont(SUBTITLE) = New Font("Verdana", 6, FontStyle.Regular)
        End If
        serialFont = settingsLib.GetSetting("Export Listing", "ListingGenreFont", "")
        If serialFont.Length > 0 Then
            itemFont(GENRE) = DirectCast(bF.Deserialize(New MemoryStream(Convert.FromBase64String(serialFont))), Font)
        Else
            itemFont(GENRE) = New Font("Verdana", 8, FontStyle.Regular)
        End If
        serialFont = settingsLib.GetSetting("Export Listing", "ListingArtistFont", "")
        If serialFont.Length > 0 Then
            itemFont(ARTIST) = DirectCast(bF.Deserialize(New MemoryStream(Convert.FromBase64String(serialFont))), Font)
        Else
            itemFont(ARTIST) = New Font("Verdana", 8, FontStyle.Regular)
        End If
        serialFont = settingsLib.GetSetting("Export Listing", "ListingAlbumFont", "")
        If serialFont.Length > 0 Then
            itemFont(ALBUM) = DirectCast(bF.Deserialize(New MemoryStream(Convert.FromBase64String(serialFont))), Font)
        Else
            itemFont(ALBUM) = New Font("Verdana", 8, FontStyle.Regular)
        End If
        serialFont = settingsLib.GetSetting("Export Listing", "ListingSongFont", "")
        If serialFont.Length > 0 Then
            itemFont(SONG) = DirectCast(bF.Deserialize(New MemoryStream(Convert.FromBase64String(serialFont))), Font)
        Else
            itemFont(SONG) = New Font("Verdana", 8, FontStyle.Regular)
        End If
        serialFont = settingsLib.GetSetting("Export Listing", "ListingYearFont", "")
        If serialFont.Length > 0 Then
            itemFont(YEAR) = DirectCast(bF.Deserialize(New MemoryStream(Convert.FromBase64String(serialFont))), Font)
        Else
            itemFont(YEAR) = New Font("Verdana", 8, FontStyle.Regular)
        End If
        serialFont = settingsLib.GetSetting("Export Listing", "ListingBitrateFont", "")
        If serialFont.Length > 0 Then
            itemFont(BITRATE) = DirectCast(bF.Deserialize(New MemoryStream(Convert.FromBase64String(serialFont))), Font)
        Else
            itemFont(BITRATE) = New Font("Verdana", 8, FontStyle.Regular)
        End If
        serialFont = settingsLib.GetSetting("Export Listing", "ListingTrackFont", "")
        If serialFont.Length > 0 Then
            itemFont(TRACK) = DirectCast(bF.Deserialize(New MemoryStream(Convert.FromBase64String(serialFont))), Font)
        Else
            itemFont(TRACK) = New Font("Verdana", 8, FontStyle.Regular)
        End If
        serialFont = settingsLib.GetSetting("Export Listing", "ListingSizeFont", "")
        If serialFont.Length > 0 Then
            itemFont(FONTSIZE) = DirectCast(bF.Deserialize(New MemoryStream(Convert.FromBase64String(serialFont))), Font)
        Else
            itemFont(FONTSIZE) = New Font("Verdana", 8, FontStyle.Regular)
        End If
        serialFont = settingsLib.GetSetting("Export Listing", "ListingRatingFont", "")
        If serialFont.Length > 0 Then
            itemFont(RATING) = DirectCast(bF.Deserialize(New MemoryStream(Convert.FromBase64String(serialFont))), Font)
        Else
            itemFont(RATING) = New Font("Verdana", 8, FontStyle.Regular)
        End If
        serialFont = settingsLib.GetSetting("Export Listing", "ListingPlaycountFont", "")
        If serialFont.Length > 0 Then
            itemFont(PLAYCOUNT) = DirectCast(bF.Deserialize(New MemoryStream(Convert.FromBase64String(serialFont))), Font)
        Else
            itemFont(PLAYCOUNT) = New Font("Verdana", 8, FontStyle.Regular)
        End If

        ' Shows the background colour before the first item is selected, so the sample reflects
        ' the saved background from the start.
        lblSample.BackColor = itemColor(0)
        ' Selects the first row, the background, so the combo box starts on a defined item.
        cboItems.SelectedIndex = 0

    End Sub

    ''' <summary>
    ''' Copies the stored font and colour of the newly selected item onto the sample label, so the
    ''' label always previews the current item.
    ''' </summary>
    Private Sub cboItems_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboItems.SelectedIndexChanged
        ' Skips the call made during data binding, when SelectedValue converts to the text
        ' "System.Data.DataRowView" instead of a number, and skips the case with nothing selected
        ' (-1).
        If cboItems.SelectedIndex > -1 AndAlso _
            cboItems.SelectedValue.ToString <> "System.Data.DataRowView" Then
            Dim itemNum As Integer = Convert.ToInt32(cboItems.SelectedValue)
            lblSample.Font = itemFont(itemNum)
            lblSample.ForeColor = itemColor(itemNum)
        End If

    End Sub

    ''' <summary>
    ''' Opens a colour-only dialog for the background, or a font dialog with colour for any other
    ''' item. It then updates both the sample label and the matching array slot.
    ''' </summary>
    Private Sub btnStyle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStyle.Click
        Dim itemNum As Integer = Convert.ToInt32(cboItems.SelectedValue)
        ' Item 0 is the background, so it gets the colour dialog and changes the label's BackColor
        ' instead of its font.
        If itemNum = 0 Then
            colDialog.Color = lblSample.BackColor
            ' The dialog result is not checked. On Cancel, the dialog keeps the colour assigned
            ' just above, so the stored value stays as it was.
            colDialog.ShowDialog()
            lblSample.BackColor = colDialog.Color
            itemColor(0) = colDialog.Color
        Else
            ' Seeding the dialog with the label's current font and colour means that cancelling
            ' writes back the same values, leaving the item unchanged.
            fntDialog.Font = lblSample.Font
            fntDialog.Color = lblSample.ForeColor
            fntDialog.ShowDialog()
            lblSample.Font = fntDialog.Font
            lblSample.ForeColor = fntDialog.Color
            itemFont(itemNum) = fntDialog.Font
            itemColor(itemNum) = fntDialog.Color
        End If
    End Sub

    ''' <summary>
    ''' Saves the current choices first and does nothing more if saving fails. It then exports the
    ''' sample songs to a temporary HTML file and opens it.
    ''' </summary>
    Private Sub btnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreview.Click
        If SaveSettings() Then
            'Calculate Data
            Dim params As New Parameters
            Try
                'Collect All Info
                params.includeAlbum = True
                params.includeArtist = True
                params.includeBitrate = True
                params.includeGenre = True
                params.includeSize = True
                params.includeTitle = True
                params.includeTrack = True
                params.includeYear = True
                params.includeRating = True
                params.includePlaycount = True

                'Get Current Culture for Internationalization
                Dim cultureName As String = Thread.CurrentThread.CurrentCulture.Name

                'Write File and View it
                Dim fileName As String = Path.GetTempPath & "\" & "ExportPreview.html"
                ' File.CreateText overwrites any earlier preview with the same name.
                Dim exportFile As StreamWriter = File.CreateText(fileName)
                Try
                    'Create File
                    For Each sR As DataRow In sampleSongs
                        ' Fields that are empty or only whitespace (Trim is applied first) get a
                        ' bracketed placeholder. The placeholder is the TXT_NO_ELEMENT format
                        ' string filled with the localized field name, for example "[" + formatted
                        ' text + "]" for a blank genre.
                        If sR("genre").ToString.Trim.Length = 0 Then
                            sR("genre") = "[" & _
                                String.Format(textRes.GetString("TXT_NO_ELEMENT"), _
                                                textRes.GetString("TXT_GENRE")) & "]"
                        End If
                        If sR("artist").ToString.Trim.Length = 0 Then
                            sR("artist") = "[" & _
                                String.Format(textRes.GetString("TXT_NO_ELEMENT"), _
                                                textRes.GetString("TXT_ARTIST")) & "]"
                        End If
                        If sR("album").ToString.Trim.Length = 0 Then
                            sR("album") = "[" & _
                                String.Format(textRes.GetString("TXT_NO_ELEMENT"), _
                                                textRes.GetString("TXT_ALBUM")) & "]"
                        End If
                    Next

                    ' Writes the HTML for the prepared rows into the open writer.
                    params.ExportStaticHTML(exportFile, sampleSongs, True)
                Catch ex As Exception
                    ' An export error is reported here and does not stop the method. Execution
                    ' still goes on to open whatever was written to the file.
                    MessageBox.Show(ex.Message, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Finally
                    ' Closing in Finally flushes the writer and releases the file before the shell
                    ' opens it.
                    exportFile.Close()
                End Try

                'View File
                Dim p As New System.Diagnostics.Process
                Dim pI As New System.Diagnostics.ProcessStartInfo
                ' Shell execute lets the operating system open the .html file with its associated
                ' application instead of running it as a program.
                pI.UseShellExecute = True
                pI.FileName = fileName
                p.StartInfo = pI
                p.Start()
            Catch ex As Exception
                ' Reports errors from setting up the export or from starting the viewer.
                MessageBox.Show(ex.Message, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Finally
                ' Runs on every path through the outer Try, so the export helper is always
                ' disposed once created.
                params.Dispose()
            End Try
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Closes without saving, so changes held only in the arrays are discarded.
        Me.Close()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' The form stays open when saving fails, so the user does not lose unsaved choices.
        If SaveSettings() Then
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Persists the title, every element font and every colour. Returns True when all writes
    ''' succeed, or False after showing the error message, which callers use to decide whether to
    ''' continue.
    ''' </summary>
    Private Function SaveSettings() As Boolean
        Try
            Dim sF As New BinaryFormatter
            ' The title is stored trimmed, so leading and trailing spaces typed by the user are
            ' dropped.
            settingsLib.SetSetting("Export Listing", "ListingTitle", txtListTitle.Text.Trim)
            ' Each font is serialized into its own fresh MemoryStream. ToArray returns only that
            ' font's bytes, which are then stored as Base64, the same form AfterInitialize
            ' decodes.
            Dim mS As New MemoryStream
            sF.Serialize(mS, itemFont(TITLE))
            settingsLib.SetSetting("Export Listing", "ListingTitleFont", Convert.ToBase64String(mS.ToArray))
            mS.Close()
            mS = New MemoryStream
            sF.Serialize(mS, itemFont(SUBTITLE))
            settingsLib.SetSetting("Export Listing", "ListingSubtitleFont", Convert.ToBase64String(mS.ToArray))
            mS.Close()
            mS = New MemoryStream
            sF.Serialize(mS, itemFont(GENRE))
            settingsLib.SetSetting("Export Listing", "ListingGenreFont", Convert.ToBase64String(mS.ToArray))
            mS.Close()
            mS = New MemoryStream
            sF.Serialize(mS, itemFont(ARTIST))
            settingsLib.SetSetting("Export Listing", "ListingArtistFont", Convert.ToBase64String(mS.ToArray))
            mS.Close()
            mS = New MemoryStream
            sF.Serialize(mS, itemFont(ALBUM))
            settingsLib.SetSetting("Export Listing", "ListingAlbumFont", Convert.ToBase64String(mS.ToArray))
            mS.Close()
            mS = New MemoryStream
            sF.Serialize(mS, itemFont(SONG))
            settingsLib.SetSetting("Export Listing", "ListingSongFont", Convert.ToBase64String(mS.ToArray))
            mS.Close()
            mS = New MemoryStream
            sF.Serialize(mS, itemFont(YEAR))
            settingsLib.SetSetting("Export Listing", "ListingYearFont", Convert.ToBase64String(mS.ToArray))
            mS.Close()
            mS = New MemoryStream
            sF.Serialize(mS, itemFont(BITRATE))
            settingsLib.SetSetting("Export Listing", "ListingBitrateFont", Convert.ToBase64String(mS.ToArray))
            mS.Close()
            mS = New MemoryStream
            sF.Serialize(mS, itemFont(TRACK))
            settingsLib.SetSetting("Export Listing", "ListingTrackFont", Convert.ToBase64String(mS.ToArray))
            mS.Close()
            mS = New MemoryStream
            sF.Serialize(mS, itemFont(FONTSIZE))
            settingsLib.SetSetting("Export Listing", "ListingSizeFont", Convert.ToBase64String(mS.ToArray))
            mS.Close()
            mS = New MemoryStream
            sF.Serialize(mS, itemFont(RATING))
            settingsLib.SetSetting("Export Listing", "ListingRatingFont", Convert.ToBase64String(mS.ToArray))
            mS.Close()
            mS = New MemoryStream
            sF.Serialize(mS, itemFont(PLAYCOUNT))
            settingsLib.SetSetting("Export Listing", "ListingPlaycountFont", Convert.ToBase64String(mS.ToArray))
            mS.Close()
            ' Colours are written as ARGB integer strings, the same form AfterInitialize parses
            ' back with Convert.ToInt32 and Color.FromArgb.
            settingsLib.SetSetting("Export Listing", "ListingBackground", itemColor(0).ToArgb.ToString)
            settingsLib.SetSetting("Export Listing", "ListingTitleColor", itemColor(TITLE).ToArgb.ToString)
            settingsLib.SetSetting("Export Listing", "ListingSubtitleColor", itemColor(SUBTITLE).ToArgb.ToString)
            settingsLib.SetSetting("Export Listing", "ListingGenreColor", itemColor(GENRE).ToArgb.ToString)
            settingsLib.SetSetting("Export Listing", "ListingArtistColor", itemColor(ARTIST).ToArgb.ToString)
            settingsLib.SetSetting("Export Listing", "ListingAlbumColor", itemColor(ALBUM).ToArgb.ToString)
            settingsLib.SetSetting("Export Listing", "ListingSongColor", itemColor(SONG).ToArgb.ToString)
            settingsLib.SetSetting("Export Listing", "ListingYearColor", itemColor(YEAR).ToArgb.ToString)
            settingsLib.SetSetting("Export Listing", "ListingBitrateColor", itemColor(BITRATE).ToArgb.ToString)
            settingsLib.SetSetting("Export Listing", "ListingTrackColor", itemColor(TRACK).ToArgb.ToString)
            settingsLib.SetSetting("Export Listing", "ListingSizeColor", itemColor(FONTSIZE).ToArgb.ToString)
            settingsLib.SetSetting("Export Listing", "ListingRatingColor", itemColor(RATING).ToArgb.ToString)
            settingsLib.SetSetting("Export Listing", "ListingPlaycountColor", itemColor(PLAYCOUNT).ToArgb.ToString)
            Return True
        Catch ex As Exception
            MessageBox.Show(ex.Message, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return False
        End Try
    End Function

#End Region

End Class
