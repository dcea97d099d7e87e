''' <summary>
''' Declares the class with an empty body, so no members are declared here.
''' </summary>
Public Class frmConfig

End Class
