''' <summary>
''' Exercises the catalogue screens as other forms open them: the requisition types catalogue from
''' FrmRequisicion and the buyers catalogue from frmPedidos. Each test opens the calling form and
''' registers an action with Dialogos.Al before the click that shows the modal catalogue. That
''' action then drives the catalogue's grid and buttons. After the catalogue closes, the test checks
''' what reached the calling form and, through queries, the database.
''' </summary>
Public Class CatalogosTests

    Public Sub New()
        ' Every test instance calls this, but Iniciar starts the services and the database only on
        ' the first call of the run.
        Entorno.Iniciar()
    End Sub

    Private Function Fila(c As FrmCatUniversalResponsive, Columna As String, Valor As String) As DataGridViewRow
        ' Valor.Equals is called on the argument, not on the cell, so a cell holding Nothing, such
        ' as the new row's, compares False instead of throwing; First throws when no row matches.
        Return c.DGV1.Rows.Cast(Of DataGridViewRow)().First(Function(r) Valor.Equals(r.Cells(Columna).Value))
    End Function

    ''' <summary>
    ''' frmPedidos' Compradores button on a new order (it is locked until then); the catalogue is
    ''' handed to Accion.
    ''' </summary>
    Private Function AbrirCompradores(d As Dialogos, Accion As Action(Of frmCompradores)) As frmPedidos
        Dim f As New frmPedidos
        f.Show()
        ' The key is registered before btnNuevo because starting a new order shows the FrmAcceso
        ' key dialog, and the dialog must find its answer already waiting.
        d.Clave("1234")
        f.btnNuevo.PerformClick()
        ' The action is registered before the click because the catalogue is modal and
        ' PerformClick returns only after it closes.
        d.Al(Of frmCompradores)(Accion)
        f.btnCompradores.PerformClick()
        Return f
    End Function

    <Fact>
    Public Sub TipoAgregadoEnElCatalogoQuedaEnLaRequisicion()
        Dim f As New FrmRequisicion
        f.Show()
        Dim Clave As Object = Nothing
        Using d As New Dialogos
            d.Al(Of FrmCatUniversalResponsive)(Sub(c)
                                                    Teclear(c.DGV1.Rows(c.DGV1.NewRowIndex).Cells("Tipos"), "ARRENDAMIENTO")
                                                    c.btnGuardar.PerformClick()
                                                    ' The Id is read after btnGuardar so it holds what
                                                    ' the save left in the grid, which is then compared
                                                    ' with the TipoReq row.
                                                    Clave = Fila(c, "Tipos", "ARRENDAMIENTO").Cells("Id").Value
                                                    c.DGV1.CurrentCell = Fila(c, "Tipos", "ARRENDAMIENTO").Cells(0)
                                                    c.btnSeleccionar.PerformClick()
                                                End Sub)
            Clic(f.btnCatTipos)
        End Using
        Assert.Contains("ARRENDAMIENTO", f.TipoReq.Items.Cast(Of String)())
        Assert.Equal("ARRENDAMIENTO", f.TipoReq.Text)
        Assert.Equal(DLookupNum("Id", "TipoReq", "Tipos='ARRENDAMIENTO'"), CDbl(Clave))
        f.Close()
    End Sub

    <Fact>
    Public Sub TiposEditadoYBorradoSeGuardanYUnaFilaAMediasNo()
        Dim f As New FrmRequisicion
        f.Show()
        Dim Tipos As New List(Of String)
        Using d As New Dialogos
            d.Al(Of FrmCatUniversalResponsive)(Sub(c)
                                                    Teclear(Fila(c, "Tipos", "HERRAMIENTAS").Cells("Tipos"), "HERRAMIENTA MENOR")
                                                    Fila(c, "Tipos", "SERVICIOS").Selected = True
                                                    ' Delete acts on the selected row, so SERVICIOS is
                                                    ' selected first and removed before the single save.
                                                    Evento(c.DGV1, "OnKeyDown", New KeyEventArgs(Keys.Delete))
                                                    c.btnGuardar.PerformClick()
                                                    ' With Terminar False the edit stays open, leaving a
                                                    ' half-typed row that closing must not store.
                                                    Teclear(c.DGV1.Rows(c.DGV1.NewRowIndex).Cells("Tipos"), "A MEDIAS", False)
                                                    Clic(c.btnCerrar)
                                                End Sub)
            Clic(f.btnCatTipos)
            d.Al(Of FrmCatUniversalResponsive)(Sub(c)
                                                    ' Reopening the catalogue and skipping the new row
                                                    ' gives what the screen reloads, which must equal
                                                    ' the table row for row and in order.
                                                    Tipos.AddRange(c.DGV1.Rows.Cast(Of DataGridViewRow)().Where(Function(r) Not r.IsNewRow).Select(Function(r) CStr(r.Cells("Tipos").Value)))
                                                    Clic(c.btnCerrar)
                                                End Sub)
            Clic(f.btnCatTipos)
        End Using
        Dim Guardados = QryConsulta("SELECT Tipos FROM TipoReq").Tables(0).Rows.Cast(Of DataRow)().Select(Function(r) CStr(r(0))).ToList()
        Assert.Equal(Guardados, Tipos)
        Assert.Contains("HERRAMIENTA MENOR", Guardados)
        Assert.DoesNotContain("HERRAMIENTAS", Guardados)
        Assert.DoesNotContain("SERVICIOS", Guardados)
        Assert.DoesNotContain("A MEDIAS", Guardados)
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
            ' Pressing btnFirma shows FrmFirmaBuyers for the current buyer, whose action was
            ' registered above; the catalogue is closed afterwards.
            Dim f = AbrirCompradores(d, Sub(c)
                                            c.DGV1.CurrentCell = Fila(c, "Comprador", "COMPRAS USA").Cells(0)
                                            c.btnFirma.PerformClick()
                                            c.Close()
                                        End Sub)
            Assert.Equal({"Firma registrada con éxito."}, d.Mensajes)
            f.Close()
        End Using
        Dim Firmados = QryConsulta("SELECT Comprador FROM Compradores WHERE Firma IS NOT NULL").Tables(0)
        ' Single also proves that no other buyer got a signature.
        Assert.Equal("COMPRAS USA", Firmados.Rows.Cast(Of DataRow)().Single()(0))
    End Sub

End Class
