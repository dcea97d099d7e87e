''' <summary>
''' Declares the FrmArticulos form class, with no fields, methods or handlers.
''' </summary>
Public Class FrmArticulos

End Class
