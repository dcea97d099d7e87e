''' <summary>
''' Declares the FrmInventarioAJS form class, with no fields, methods or handlers.
''' </summary>
Public Class FrmInventarioAJS

End Class
