' A dialog for editing a location code, forecast day count, description and temperature scale. The
' caller sets the properties, shows the form, then reads them back after an OK result. OK closes
' the form only when both the description and the code are non-blank after trimming.
Imports System.Resources

Partial Public Class Edit
  Inherits System.Windows.Forms.Form

  ''' <summary>
  ''' Supplies the localized validation messages from the AppText resources embedded in this
  ''' assembly.
  ''' </summary>
  Private textRes As New ResourceManager("Galsato.Mark.Springfield.Plugins.WeatherChannelPlugin.AppText", System.Reflection.Assembly.GetExecutingAssembly())

  Public Sub New()
    '
    ' Required for Windows Form Designer support
    '
    InitializeComponent()
  End Sub

  Public Property Code() As String
    Get
      Return txtCode.Text.Trim()
    End Get
    Set(ByVal Value As String)
      txtCode.Text = Value
    End Set
  End Property

  Public Property Days() As Integer
    Get
      ' NumericUpDown holds a Decimal, so the value is converted to an Integer here.
      Return Convert.ToInt32(nudDays.Value)
    End Get
    Set(ByVal Value As Integer)
      nudDays.Value = Value
    End Set
  End Property

  Public Property Description() As String
    Get
      Return txtDescription.Text.Trim()
    End Get
    Set(ByVal Value As String)
      txtDescription.Text = Value
    End Set
  End Property

  Public Property TemperatureScale() As String
    Get
      If (radMetric.Checked) Then
        Return "metric"
      Else
        Return "imperial"
      End If
    End Get
    Set(ByVal Value As String)
      ' Matching ignores case, so "Metric" selects metric, while any other value, such as
      ' "kelvin", falls back to imperial.
      Select Case Value.ToUpper()
        Case "METRIC"
          radMetric.Checked = True
        Case "IMPERIAL"
          radImperial.Checked = True
        Case Else
          radImperial.Checked = True
      End Select
    End Set
  End Property

  Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
    Me.DialogResult = DialogResult.Cancel
    Me.Close()
  End Sub

  Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
    ' The description is checked first, so when both fields are blank only the description message
    ' appears and the dialog stays open.
    If (txtDescription.Text.Trim().Length > 0) Then
      If (txtCode.Text.Trim().Length > 0) Then
        Me.DialogResult = DialogResult.OK
        Me.Close()
      Else
        MessageBox.Show(textRes.GetString("MSG_NO_ZIP"), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
      End If
    Else
      MessageBox.Show(textRes.GetString("MSG_NO_DESC"), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End If
  End Sub
End Class
