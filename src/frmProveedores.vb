''' <summary>
''' Declares the class and gives it no members or behaviour of its own.
''' </summary>
Public Class frmProveedores

End Class
