Public Class frmCompradores

    Public Sub tblname(Tabla As String)
    End Sub

    Public Sub CargarDGV1()
    End Sub

    Public Sub cboSet(Combo As ComboBox)
    End Sub

    Public Sub setTitulo(Titulo As String)
    End Sub

    Public Sub CampoALlenar(Campo As String)
    End Sub

End Class
