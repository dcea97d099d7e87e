Public Class CatalogosTests

    Public Sub New()
        Entorno.Iniciar()
    End Sub

    Private Function Fila(c As FrmCatUniversalResponsive, Columna As String, Valor As String) As DataGridViewRow
        Return c.DGV1.Rows.Cast(Of DataGridViewRow)().First(Function(r) Valor.Equals(r.Cells(Columna).Value))
    End Function

    ''' <summary>
    ''' frmPedidos' Compradores button on a new order (it is locked until then); the catalogue is
    ''' handed to Accion.
    ''' </summary>
    Private Function AbrirCompradores(d As Dialogos, Accion As Action(Of frmCompradores)) As frmPedidos
        Dim f As New frmPedidos
        f.Show()
        d.Clave("1234")
        f.btnNuevo.PerformClick()
        d.Al(Of frmCompradores)(Accion)
        f.btnCompradores.PerformClick()
        Return f
    End Function

    <Fact>
    Public Sub TipoAgregadoEnElCatalogoQuedaEnLaRequisicion()
        Dim f As New FrmRequisicion
        f.Show()
        Using d As New Dialogos
            d.Al(Of FrmCatUniversalResponsive)(Sub(c)
                                                    CType(c.DGV1.DataSource, DataTable).Rows.Add(Nothing, "ARRENDAMIENTO")
                                                    c.btnGuardar.PerformClick()
                                                    c.DGV1.CurrentCell = Fila(c, "Tipos", "ARRENDAMIENTO").Cells(0)
                                                    c.btnSeleccionar.PerformClick()
                                                End Sub)
            Clic(f.btnCatTipos)
        End Using
        Assert.Contains("ARRENDAMIENTO", f.TipoReq.Items.Cast(Of String)())
        Assert.Equal("ARRENDAMIENTO", f.TipoReq.Text)
        f.Close()
    End Sub

    <Fact>
    Public Sub CompradorElegidoQuedaEnEnviarA()
        Using d As New Dialogos
            Dim f = AbrirCompradores(d, Sub(c)
                                            c.DGV1.CurrentCell = Fila(c, "Comprador", "COMPRAS USA").Cells(0)
                                            c.btnSeleccionar.PerformClick()
                                        End Sub)
            Assert.Equal("COMPRAS USA", f.EnviarA.Text)
            f.Close()
        End Using
    End Sub

    <Fact>
    Public Sub FirmaSeGuardaEnElCompradorElegido()
        Using d As New Dialogos
            d.Al(Of FrmFirmaBuyers)(Sub(x)
                                        x.btnGuardarImg.PerformClick()
                                        x.Close()
                                    End Sub)
            Dim f = AbrirCompradores(d, Sub(c)
                                            c.DGV1.CurrentCell = Fila(c, "Comprador", "COMPRAS USA").Cells(0)
                                            c.btnFirma.PerformClick()
                                            c.Close()
                                        End Sub)
            Assert.Equal({"Firma registrada con éxito."}, d.Mensajes)
            f.Close()
        End Using
        Dim Firmados = QryConsulta("SELECT Comprador FROM Compradores WHERE Firma IS NOT NULL").Tables(0)
        Assert.Equal("COMPRAS USA", Firmados.Rows.Cast(Of DataRow)().Single()(0))
    End Sub

End Class
