''' <summary>
''' Declares the FrmEntSalArt form class, with no fields, methods or handlers.
''' </summary>
Public Class FrmEntSalArt

End Class
