''' <summary>
''' Declares the class with an empty body and adds no behaviour.
''' </summary>
Public Class frmRecepPed

End Class
