''' <summary>
''' History lists and hand-over dialogs, each through the screen that opens it: the requisition
''' and order histories, the authorised requisitions taken into an order, closing and reopening
''' an SKU.
''' </summary>
Public Class HistoricosTests

    ''' <summary>
    ''' xUnit builds a new instance for every test, so Entorno.Iniciar runs before each one.
    ''' </summary>
    Public Sub New()
        Entorno.Iniciar()
    End Sub

    ''' <summary>
    ''' Makes the row whose Columna cell equals Valor the grid's current row, as a user's click
    ''' would. First throws when no row matches, so the test fails instead of editing whatever row
    ''' happened to be current.
    ''' </summary>
    Private Shared Sub Elegir(Grid As DataGridView, Columna As String, Valor As Integer)
        Grid.CurrentCell = Grid.Rows.Cast(Of DataGridViewRow)().First(Function(r) CInt(r.Cells(Columna).Value) = Valor).Cells(Columna)
    End Sub

    <Fact>
    Public Sub HistorialDeRequisicionesAbreLaElegida()
        Formas.FrmRequisicion.Show()
        Formas.FrmRequisicion.BtnHistorial.PerformClick()
        Elegir(Formas.FrmRequisicionList.DGVDatos, "NoReq", 2)
        ' The 1234 key answer is held only while the edit click runs. That click opens the chosen
        ' requisition back in FrmRequisicion.
        Using d As New Dialogos
            d.Clave("1234")
            Formas.FrmRequisicionList.btnEditar.PerformClick()
        End Using
        Assert.Equal("2", Formas.FrmRequisicion.NoReq.Text)
        Assert.Equal("CABLE CALIBRE 12 ROLLO 100 M", Formas.FrmRequisicion.DGVDatos.Rows(0).Cells("Descripcion").Value)
        ' Clearing the shared form references keeps this test's filled forms from being reused by
        ' later tests.
        Formas.FrmRequisicionList = Nothing
        Formas.FrmRequisicion = Nothing
    End Sub

    <Fact>
    Public Sub HistorialDeOrdenesAbreLaElegida()
        Formas.frmPedidos.Show()
        Formas.frmPedidos.btnHistorial.PerformClick()
        Elegir(Formas.FrmPedidosHisto.DGVDatos, "NoPedido", 1)
        Using d As New Dialogos
            d.Clave("1234")
            Formas.FrmPedidosHisto.btnEditar.PerformClick()
        End Using
        Assert.Equal({"1", "1", "RECEPCIONADA"}, {Formas.frmPedidos.NoPedido.Text, Formas.frmPedidos.NoReq.Text, Formas.frmPedidos.Estatus.Text})
        Assert.Equal("TUB-001", Formas.frmPedidos.DGVArticulos.Rows(0).Cells("Codigo").Value)
        Formas.FrmPedidosHisto = Nothing
        Formas.frmPedidos = Nothing
    End Sub

    <Fact>
    Public Sub RequisicionAutorizadaPasaALaOrden()
        Dim Ped = Formas.frmPedidos
        Ped.Show()
        Using d As New Dialogos
            d.Clave("1234")
            Ped.btnNuevo.PerformClick()
            Ped.Proveedor.Text = "SUMINISTROS INDUSTRIALES DEMO SA DE CV"
            ' The handler is registered before the click that opens FrmReqsAutorizadas. It chooses
            ' requisition 2 and accepts, which returns control to the order.
            d.Al(Of FrmReqsAutorizadas)(Sub(f)
                                            Elegir(f.DGVDatos, "NoReq", 2)
                                            f.btnAceptar.PerformClick()
                                        End Sub)
            Ped.btnReqs.PerformClick()
        End Using
        Assert.Equal("2", Ped.NoReq.Text)
        ' C2 formats with the current culture, so the expected text matches whatever culture the
        ' test runs under.
        Assert.Equal(CDbl(2400).ToString("C2"), Ped.SubTotal.Text)
        Dim Linea = Ped.DGVArticulos.Rows.Cast(Of DataGridViewRow)().Single()
        ' A line taken from a requisition starts with Linea 1 and with all of its quantity still
        ' to receive: Cantidad and PorRecibir are both 2.
        Assert.Equal({"1", "CAB-002", "2", "2", "produccion@lorderel.local"},
                     {CStr(Linea.Cells("Linea").Value), Linea.Cells("Codigo").Value, CStr(CDbl(Linea.Cells("Cantidad").Value)), CStr(CDbl(Linea.Cells("PorRecibir").Value)), Linea.Cells("Email").Value})
        Formas.frmPedidos = Nothing
    End Sub

    <Fact>
    Public Sub SKUSeCierraConSuFacturaYSeReabre()
        Dim SKU = Formas.FrmSKUs
        SKU.Show()
        Using d As New Dialogos
            d.Clave("1234")
            SKU.CargaForm("INS-12000")
            ' The close dialog needs an invoice number and date. The reopen dialog further down
            ' only needs to be accepted.
            d.Al(Of FrmCloseSKU)(Sub(f)
                                     f.NoFactura.Text = "FAC-7301"
                                     f.FechaFac.Value = New Date(2026, 2, 3)
                                     f.btnAceptar.PerformClick()
                                 End Sub)
            SKU.btnCerrarSKU.PerformClick()
            ' The date is shown day first, so 3 February 2026 reads 03/02/2026.
            Assert.Equal({"CERRADO", "FAC-7301", "03/02/2026"}, {SKU.EstatusSKU.Text, SKU.NoFactura.Text, SKU.FechaFac.Text})
            ' The stored row is checked with all three values at once, and DLookup returns its
            ' date as the same text.
            Assert.Equal("03/02/2026", DLookup("FechaFac", "SKUMaster", "NoSKU='INS-12000' AND EstatusSKU='CERRADO' AND NoFactura='FAC-7301'"))
            ' The same btnCerrarSKU button is pressed again. On a closed SKU it opens FrmOpenSKU
            ' instead of the close dialog.
            d.Al(Of FrmOpenSKU)(Sub(f) f.btnAceptar.PerformClick())
            SKU.btnCerrarSKU.PerformClick()
        End Using
        Assert.Equal("ABIERTO", SKU.EstatusSKU.Text)
        Assert.Equal("ABIERTO", DLookup("EstatusSKU", "SKUMaster", "NoSKU='INS-12000'"))
        Formas.FrmSKUs = Nothing
    End Sub

End Class
