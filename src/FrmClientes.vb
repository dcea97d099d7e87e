''' <summary>
''' Declares the FrmClientes form class, with no fields, methods or handlers.
''' </summary>
Public Class FrmClientes

End Class
