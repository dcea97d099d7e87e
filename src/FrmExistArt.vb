''' <summary>
''' Declares the FrmExistArt form class, with no fields, methods or handlers.
''' </summary>
Public Class FrmExistArt

End Class
