''' <summary>
''' Declares the class and gives it no fields, methods or handlers.
''' </summary>
Public Class frmUsuarios

End Class
