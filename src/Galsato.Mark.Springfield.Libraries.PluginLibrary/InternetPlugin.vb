''' <summary>
''' Declares a plugin type that derives from BasePlugin and declares no members of its own.
''' </summary>
Public Class InternetPlugin
    Inherits BasePlugin
End Class
