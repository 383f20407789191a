''' <summary>
''' Declares an empty Splash class with no members, fields or event handlers.
''' </summary>
Public Class Splash

End Class
