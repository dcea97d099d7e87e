''' <summary>
''' Declares the class and gives it no members, so it adds no behaviour.
''' </summary>
Public Class FrmSugeridoComp

End Class
