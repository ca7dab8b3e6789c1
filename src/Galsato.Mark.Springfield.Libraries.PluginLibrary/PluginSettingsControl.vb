''' <summary>
''' The base of every plugin's settings control: the host sets Parent, shows it and calls Save
''' when the user presses OK.
''' </summary>
Public Class PluginSettingsControl
    Inherits UserControl

    Public Overridable Sub Save()

    End Sub

End Class
