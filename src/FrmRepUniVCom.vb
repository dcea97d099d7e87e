Public Class FrmRepUniVCom

    Public Sub CreaPDFReq()
    End Sub

    Public Sub CreaPDFSolCotizacion()
    End Sub

    Public Sub CreaPDFOC()
    End Sub

End Class
