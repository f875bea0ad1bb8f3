''' <summary>
''' Declares the Starselect class, which holds no fields, methods or event handlers.
''' </summary>
Public Class Starselect

End Class
