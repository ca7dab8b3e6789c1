' Dialog for entering a description, a URL and a full-story flag. The caller sets and reads the
' three properties, which map directly onto the form's controls, then checks DialogResult after
' the form closes. OK closes the form only when both text boxes hold non-whitespace text.
Imports PluginLibrary
Imports System.Resources

Partial Public Class Edit
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Message text is looked up by key from this assembly's AppText resources, using the current
	''' UI culture.
	''' </summary>
	private textRes As New ResourceManager("Galsato.Mark.Springfield.Plugins.RSSNewsPlugin.AppText", System.Reflection.Assembly.GetExecutingAssembly())

	Public Sub New()
		MyBase.New()

		'This call is required by the Windows Form Designer.
		InitializeComponent()

		'Add any initialization after the InitializeComponent() call

	End Sub

	''' <summary>
	''' The value lives only in the text box, so setting it before the form is shown pre-fills the
	''' field.
	''' </summary>
	Public Property Description() as string
	  get
	    return me.txtDescription.Text
	  end get
	  set
	    me.txtDescription.Text = value
	  end set
	end property

	Public Property URL() as string
	  get
      return me.txtURL.Text
	  end get
	  set
	    me.txtURL.Text = value
	  end set
	end property

	Public Property GetFullStory() as Boolean
		get
			return me.chkFullStory.Checked
		end get
		set
			me.chkFullStory.Checked = value
		end set
	end property

	Private _GetFullStory As Boolean

	Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click
		Me.DialogResult = DialogResult.Cancel
		Me.Close
	End Sub

	Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click
		' Description is checked first, so if both fields are blank only the missing-description
		' message appears. Whitespace-only text counts as empty, but the properties return the
		' untrimmed text.
		If txtDescription.Text.Trim.Length > 0 Then
			If txtURL.Text.Trim.Length > 0 Then
				Me.DialogResult = DialogResult.OK
				Me.Close
			Else
				MessageBox.Show(textRes.GetString("MSG_NO_URL"), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
				txtURL.Focus
			End If
		Else
			MessageBox.Show(textRes.GetString("MSG_NO_DESC"), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
			txtDescription.Focus
		End If
	End Sub
End Class
