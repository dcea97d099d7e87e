''' <summary>
''' The buyers' catalogue (frmPedidos' Compradores button): the universal catalogue plus the chosen
''' buyer's signature.
''' </summary>
Public Class frmCompradores

    ''' <summary>
    ''' frmPedidos calls no CampoALlenar: EnviarA lists Compradores.Comprador.
    ''' </summary>
    Public Overrides Sub cboSet(Combo As ComboBox)
        MyBase.cboSet(Combo)
        CampoALlenar("Comprador")
    End Sub

    ''' <summary>
    ''' FrmFirmaBuyers saves the picture into the Compradores row whose ID is VarID.
    ''' </summary>
    Private Sub btnFirma_Click(sender As Object, e As EventArgs) Handles btnFirma.Click
        If DGV1.CurrentRow Is Nothing OrElse DGV1.CurrentRow.IsNewRow Then Exit Sub
        VarID = DGV1.CurrentRow.Cells("ID").Value
        FrmFirmaBuyers.ShowDialog()
    End Sub

End Class
