''' <summary>
''' Declares the FrmAumentoSKU form class, with no fields, methods or handlers.
''' </summary>
Public Class FrmAumentoSKU

End Class
