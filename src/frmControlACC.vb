''' <summary>
''' Declares the class with no fields, properties, methods or event handlers.
''' </summary>
Public Class frmControlACC

End Class
