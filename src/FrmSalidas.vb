''' <summary>
''' Declares the class without giving it any fields, methods or handlers.
''' </summary>
Public Class FrmSalidas

End Class
