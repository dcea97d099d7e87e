''' <summary>
''' Purchase orders as the buyer works them, from the main menu into frmPedidos: a new order with
''' the supplier's and the ship-to addresses, an authorised requisition pulled in, saved, found
''' again, printed, mailed to the supplier and announced to the requesters, deleted.
''' </summary>
Public Class PedidosTests
    Implements IDisposable

    ''' <summary>
    ''' Supplier that every order in this class uses. It appears in the seeded catalogue row, in the
    ''' requisitions and orders inserted below, and in the search-combo entries, which read
    ''' number-supplier.
    ''' </summary>
    Private Const Prov As String = "ACEROS PEDIDOS 7400 SA DE CV"

    ''' <summary>
    ''' xUnit builds a new instance for every test, so this runs before each one. The seed rows are
    ''' inserted only when the supplier is missing from Proveedores, so repeated runs do not
    ''' duplicate them.
    ''' </summary>
    Public Sub New()
        Entorno.Iniciar()
        VarEmail = "admin@lorderel.local"
        If DCount("*", "Proveedores", "RazonSoc='" & Prov & "'") = 0 Then
            ' The department row supplies the requesters' mail: the requisitions below name this
            ' department, and AvisoLlegaALosSolicitantes expects this row's address as the
            ' announcement's recipient.
            QryInsUpDel("INSERT INTO Departamentos (Nombre, Departamento, email) VALUES ('LUIS ORTIZ', 'ALMACEN', 'almacen7400@lorderel.local')")
            ' These columns make up the supplier block on the order screen: street, number and
            ' neighbourhood, then state and postal code, then phone, one per line. Both mail
            ' columns become recipients of the order mail.
            QryInsUpDel("INSERT INTO Proveedores (RazonSoc, Calle, Numero, Colonia, Estado, CodPos, TelUno, email1, email2, Plazo) VALUES ('" & Prov & "', 'CALLE ACERO', '74', 'FUNDIDORA', 'COAHUILA', '25000', '555 074 0074', 'ventas.aceros@lorderel.local', 'cobros.aceros@lorderel.local', 30)")
        End If
    End Sub

    ''' <summary>
    ''' After each test the screen is dropped and the menu hidden, as the other classes leave it. The
    ''' dialogs it owned go first: left to the finalizer, they fail on their disposed owner.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Formas.FrmAcceso = Nothing
        Formas.FrmReqsAutorizadas = Nothing
        Formas.frmMail = Nothing
        Formas.FrmMailAviso = Nothing
        Formas.frmPedidos = Nothing
        ' The menu is only hidden, so Abrir can show it and click through it again in the next
        ' test.
        Formas.FrmMain.Hide()
    End Sub

    ''' <summary>An authorised requisition of the supplier with one line, requested by LUIS ORTIZ.</summary>
    Private Shared Sub Requisicion(NoReq As Integer)
        ' SubTotal 1000 at PrcIVA 0.16 gives Iva 160 and Total 1160, the figure the order screen
        ' shows once this requisition is pulled in. AUTORIZADA with Ordenada 0 is the state that
        ' saving an order changes, setting Ordenada to True.
        QryInsUpDel("INSERT INTO Req (NoReq, Capturo, Estatus, Proveedor, Solicitante, Depto, NoSKU, Cliente, Moneda, SubTotal, PrcIVA, Iva, Total, Ordenada) VALUES (" & NoReq & ", 'admin', 'AUTORIZADA', '" & Prov & "', 'LUIS ORTIZ', 'ALMACEN', 'INS-12000', 'CLIENTE DEMO SA DE CV', 'PESOS - MXN', 1000, 0.16, 160, 1160, 0)")
        ' One line of 4 at 250 makes the 1000 subtotal. The code and description carry NoReq, so
        ' each test can find its own line in the grid and the printout.
        QryInsUpDel("INSERT INTO ReqDet (IdReq, NoReq, Linea, Codigo, Descripcion, UDM, Cantidad, Precio, Importe) VALUES (0, " & NoReq & ", 1, 'VAR-" & NoReq & "', 'VARILLA " & NoReq & "', 'PZA', 4, 250, 1000)")
    End Sub

    ''' <summary>Compras > Orden de Compra in the main menu.</summary>
    Private Shared Function Abrir() As frmPedidos
        Formas.FrmMain.Show()
        ' BtnCompras is clicked only while the purchasing panel is hidden. A second Abrir in the
        ' same test, with the panel already showing, goes straight to BtnOCProv.
        If Not Formas.FrmMain.PanelCompras.Visible Then Formas.FrmMain.BtnCompras.PerformClick()
        Formas.FrmMain.BtnOCProv.PerformClick()
        Return Formas.frmPedidos
    End Function

    ''' <summary>A new order (key 1234) for the supplier, shipped to Comprador, with requisition NoReq pulled in.</summary>
    Private Shared Function Nueva(d As Dialogos, NoReq As Integer, Optional Comprador As String = "COMPRAS MEXICO") As frmPedidos
        Dim f = Abrir()
        ' The key is set on the dialog helper before btnNuevo, whose click asks for it. With a
        ' refused key the form stays empty, as ClaveIncorrectaNoAbreOrden shows.
        d.Clave("1234")
        f.btnNuevo.PerformClick()
        Elegir(f.Proveedor, Prov)
        Elegir(f.EnviarA, Comprador)
        Elegir(f.MetodoEnv, "PAQUETERIA")
        f.Atencion.Text = "VENTAS"
        ' The handler must be registered before btnReqs is clicked, because the list of authorised
        ' requisitions comes up during that click. It selects the row with the given NoReq and
        ' accepts; First throws if that requisition is not listed.
        d.Al(Of FrmReqsAutorizadas)(Sub(r)
                                        r.DGVDatos.CurrentCell = r.DGVDatos.Rows.Cast(Of DataGridViewRow)().First(Function(x) CInt(x.Cells("NoReq").Value) = NoReq).Cells("NoReq")
                                        r.btnAceptar.PerformClick()
                                    End Sub)
        f.btnReqs.PerformClick()
        Return f
    End Function

    ''' <summary>Nueva, saved; gives the order number.</summary>
    Private Shared Function Guardada(d As Dialogos, NoReq As Integer, Optional Comprador As String = "COMPRAS MEXICO") As String
        Requisicion(NoReq)
        Dim f = Nueva(d, NoReq, Comprador)
        f.btnGrabar.PerformClick()
        ' Last is used rather than the whole list because the helper may already hold messages
        ' from earlier steps, as when a second order is saved with the same helper.
        Assert.Equal("Atención! Registro guardado exitosamente.", d.Mensajes.Last())
        Return f.NoPedido.Text
    End Function

    <Fact>
    Public Sub OrdenNuevaSeGuardaYMarcaLaRequisicion()
        Requisicion(7401)
        Using d As New Dialogos
            Dim f = Nueva(d, 7401)
            ' The supplier block is built from the constructor's seed row: three lines joined with
            ' CR-LF, with two spaces before CP.
            Assert.Equal("CALLE ACERO 74 COL. FUNDIDORA" & vbCrLf & "COAHUILA,  CP 25000" & vbCrLf & "555 074 0074", f.Direccion.Text)
            Assert.Contains("FENLEVEX - MEXICO", f.DireccionEnv.Text)
            ' Total is compared through ToString("C2") because the form shows it in the current
            ' culture's currency format. The other fields are copied from the requisition as text.
            Assert.Equal({"7401", "INS-12000", "PESOS - MXN", "0.16", CDbl(1160).ToString("C2")}, {f.NoReq.Text, f.NoSKU.Text, f.Moneda.Text, f.PrcIva.Text, f.Total.Text})
            f.btnGrabar.PerformClick()
            Assert.Equal({"Atención! Registro guardado exitosamente."}, d.Mensajes)
            Dim Id = "IdReg=" & f.IdReg.Text
            ' DLookup returns text, so decimal columns come back with two places, such as 1160.00.
            ' A new order is stored ABIERTA with the requisition's number, total and VAT rate.
            Assert.Equal({"ABIERTA", "7401", "1160.00", "0.16", "VENTAS"}, {DLookup("Estatus", "Pedidos", Id), DLookup("NoReq", "Pedidos", Id), DLookup("Total", "Pedidos", Id), DLookup("PrcIva", "Pedidos", Id), DLookup("Atencion", "Pedidos", Id)})
            Assert.Equal("1160.00", DLookup("PrecioCIva", "PedidosDet", "IdPedido=" & f.IdReg.Text))
            ' Saving also writes back to the requisition its order status, the new order number
            ' and Ordenada.
            Assert.Equal({"ABIERTA", f.NoPedido.Text, "True"}, {DLookup("EstatusOC", "Req", "NoReq=7401"), DLookup("NoOC", "Req", "NoReq=7401"), DLookup("Ordenada", "Req", "NoReq=7401")})
        End Using
    End Sub

    <Fact>
    Public Sub OrdenSeBuscaSeCargaYSeVuelveAGuardar()
        Using d As New Dialogos
            Dim No = Guardada(d, 7402)
            ' The form is closed and reopened, so the values below can only come from the saved
            ' rows.
            Clic(Formas.frmPedidos.btnCerrar)
            Dim f = Abrir()
            d.Clave("1234")
            ' Choosing number-supplier in the search combo loads the order; the key is set first,
            ' as for a new order.
            Elegir(f.CboBusOC, No & "-" & Prov)
            Assert.Equal({No, "7402", Prov, "COMPRAS MEXICO", "PAQUETERIA", CDbl(1160).ToString("C2")}, {f.NoPedido.Text, f.NoReq.Text, f.Proveedor.Text, f.EnviarA.Text, f.MetodoEnv.Text, f.Total.Text})
            Assert.Equal("VAR-7402", f.DGVArticulos.Rows(0).Cells("Codigo").Value)
            f.Obs.Text = "ENTREGAR POR LA MAÑANA"
            f.btnGrabar.PerformClick()
            Assert.Equal("Atención! Registro guardado exitosamente.", d.Mensajes.Last())
            ' Re-saving updates the existing row: the new Obs is stored and the total is
            ' unchanged.
            Assert.Equal({"ENTREGAR POR LA MAÑANA", "1160.00"}, {DLookup("Obs", "Pedidos", "NoPedido=" & No), DLookup("Total", "Pedidos", "NoPedido=" & No)})
        End Using
    End Sub

    <Fact>
    Public Sub ImprimeConElFormatoDeLaDireccionDeEnvio()
        Dim Texto = ""
        Using d As New Dialogos
            ' Ship-to COMPRAS USA is what selects the USA print format checked below.
            Dim No = Guardada(d, 7403, "COMPRAS USA")
            Dim f = Formas.frmPedidos
            ' The report form is caught as it opens. Its viewer text is kept and the form is
            ' closed, so the print click returns.
            d.Al(Of FrmRepUniVCom)(Sub(r)
                                       Texto = r.RPVDatos.Controls(0).Text
                                       r.Close()
                                   End Sub)
            f.btnImprimir.PerformClick()
            ' Printing passes the report its inputs through globals: the format chosen from the
            ' ship-to, and NoOCP set to the order number.
            Assert.Equal({"USA", No}, {VarFormatoReporte, CStr(NoOCP)})
            Assert.Contains("VARILLA 7403", Texto)
            ' A ship-to with no matching format stops printing with a message instead of opening
            ' the report.
            f.DireccionEnv.Text = "BODEGA EXTERNA"
            f.btnImprimir.PerformClick()
            Assert.Equal("Atención! No Existe un formato de Orden de Compra para esta dirección de envio", d.Mensajes.Last())
        End Using
    End Sub

    <Fact>
    Public Sub CorreoAlProveedorLlevaLaOrdenYLaMarcaEnviada()
        Using d As New Dialogos
            Dim No = Guardada(d, 7404)
            Dim f = Formas.frmPedidos
            ' Delivery is stopped so that this first send fails. The Finally restarts it even when
            ' an assertion fails, so later tests still receive mail.
            Entorno.DetenerCorreo()
            Try
                d.Al(Of frmMail)(Sub(m)
                                     m.btnEnviar.PerformClick()
                                     m.Close()
                                 End Sub)
                f.btnMail.PerformClick()
                ' A failed send leaves VarEmailEstatus False and the order ABIERTA on screen and
                ' in the table.
                Assert.False(VarEmailEstatus)
                Assert.StartsWith("No se pudo enviar el correo", d.Mensajes.Last())
                Assert.Equal({"ABIERTA", "ABIERTA"}, {f.Estatus.Text, DLookup("Estatus", "Pedidos", "NoPedido=" & No)})
            Finally
                Entorno.IniciarCorreo()
            End Try
            ' Another order: under Mono the failed mail keeps the first one's PDF open.
            No = Guardada(d, 7407)
            d.Al(Of frmMail)(Sub(m) m.btnEnviar.PerformClick())
            f.btnMail.PerformClick()
            ' A send that goes through marks the order ENVIADO MAIL in the form and in Pedidos.
            Assert.Equal({"ENVIADO MAIL", "ENVIADO MAIL"}, {f.Estatus.Text, DLookup("Estatus", "Pedidos", "NoPedido=" & No)})
            ' Delivery is asynchronous, so Esperar polls the received mail. The attachment is
            ' named OrdenC-, then the order number, then the supplier's first word, the same
            ' naming the report tests expect.
            Entorno.Esperar(Function() Entorno.CorreoRecibido().Contains("filename=OrdenC-" & No & "ACEROS.pdf"))
            Assert.Contains("To: ventas.aceros@lorderel.local, cobros.aceros@lorderel.local", Entorno.CorreoRecibido())
        End Using
    End Sub

    <Fact>
    Public Sub AvisoLlegaALosSolicitantes()
        Using d As New Dialogos
            Guardada(d, 7405)
            Dim f = Formas.frmPedidos
            Dim Para = ""
            ' The To field is read before sending, to check that it was filled from the department
            ' row.
            d.Al(Of FrmMailAviso)(Sub(m)
                                      Para = m.Para.Text
                                      m.btnEnviar.PerformClick()
                                  End Sub)
            f.btnMailReq.PerformClick()
            Assert.Equal("almacen7400@lorderel.local", Para)
            Assert.True(VarEmailEstatus)
            ' Announcing to the requesters, unlike mailing the supplier, leaves the status
            ' ABIERTA.
            Assert.Equal("ABIERTA", f.Estatus.Text)
        End Using
        ' The wait runs after the helper is disposed and waits only for delivery to the department
        ' address.
        Entorno.Esperar(Function() Entorno.CorreoRecibido().Contains("To: almacen7400@lorderel.local"))
    End Sub

    <Fact>
    Public Sub OrdenAbiertaSeEliminaConSusPartidas()
        Using d As New Dialogos
            Dim No = Guardada(d, 7406)
            Dim f = Formas.frmPedidos
            ' Yes answers the confirmation that deleting asks for.
            d.Respuesta = DialogResult.Yes
            f.btnCancelar.PerformClick()
            Assert.Equal("Atención! Orden de Compra eliminada con éxito.", d.Mensajes.Last())
            ' Header and lines are gone and exactly one log entry is written. The spaces around
            ' the number in the LIKE pattern stop longer numbers that begin with the same digits
            ' from matching.
            Assert.Equal({0, 0, 1}, {DCount("*", "Pedidos", "NoPedido=" & No), DCount("*", "PedidosDet", "NoPedido=" & No), DCount("*", "Bitacora", "Accion='Eliminar OC' AND Detalle LIKE '% No. OC: " & No & " %'")})
            Assert.Equal("", f.NoPedido.Text)
            Assert.False(f.Proveedor.Enabled)
        End Using
    End Sub

    ''' <summary>An order of the supplier in the given status, straight into the tables.</summary>
    Private Shared Function OrdenEn(Estatus As String) As String
        ' Next number after the highest in Pedidos, so it cannot clash with orders saved by other
        ' tests.
        Dim No = CStr(DMax("NoPedido", "Pedidos") + 1)
        QryInsUpDel("INSERT INTO Pedidos (NoPedido, Capturo, NoReq, Estatus, Proveedor, EnviarA, DireccionEnv, MetodoEnv, PrcIva, Moneda, Subtotal, Iva, Total) VALUES (" & No & ", 'admin', '7400', '" & Estatus & "', '" & Prov & "', 'COMPRAS MEXICO', 'FENLEVEX - MEXICO', 'PAQUETERIA', 0.16, 'PESOS - MXN', 100, 16, 116)")
        ' IdPedido takes the highest IdReg right after the header insert, which is the row just
        ' written. Another Pedidos insert between the two statements would attach the line to the
        ' wrong header.
        QryInsUpDel("INSERT INTO PedidosDet (IdPedido, NoPedido, Linea, Codigo, Descripcion, Udm, Cantidad, Precio, Importe, PorRecibir) VALUES (" & DMax("IdReg", "Pedidos") & ", " & No & ", 1, 'VAR-7400', 'VARILLA 7400', 'PZA', 1, 100, 100, 1)")
        Return No
    End Function

    <Fact>
    Public Sub EstatusBloqueaEdicionYBorrado()
        Dim Recibida = OrdenEn("RECEPCIONADA")
        Dim Enviada = OrdenEn("ENVIADO MAIL")
        Using d As New Dialogos
            Dim f = Abrir()
            d.Clave("1234")
            Elegir(f.CboBusOC, Recibida & "-" & Prov)
            Assert.Equal("RECEPCIONADA", f.Estatus.Text)
            ' A received order allows printing only; save, delete, mail and the supplier choice
            ' are disabled.
            Assert.Equal({False, False, False, False, True}, {f.btnGrabar.Enabled, f.btnCancelar.Enabled, f.btnMail.Enabled, f.Proveedor.Enabled, f.btnImprimir.Enabled})
            ' Double-clicks on the status label change the stored status: two leave it CANCELADA,
            ' and a third brings it back to ABIERTA.
            Clic(f.LblEstatus, "OnDoubleClick")
            Clic(f.LblEstatus, "OnDoubleClick")
            Assert.Equal("CANCELADA", DLookup("Estatus", "Pedidos", "NoPedido=" & Recibida))
            Clic(f.LblEstatus, "OnDoubleClick")
            Assert.Equal("ABIERTA", DLookup("Estatus", "Pedidos", "NoPedido=" & Recibida))
            Elegir(f.CboBusOC, Enviada & "-" & Prov)
            ' A mailed order can still be edited and saved but, as the message shows, not deleted.
            Assert.True(f.btnGrabar.Enabled)
            f.btnCancelar.PerformClick()
            Assert.Equal({"Atención! Esta Orden de Compra no puede ser eliminada."}, d.Mensajes)
        End Using
        ' Checked after the helper is disposed: the refused delete left the row in place.
        Assert.Equal(1, DCount("*", "Pedidos", "NoPedido=" & Enviada))
    End Sub

    <Fact>
    Public Sub ClaveIncorrectaNoAbreOrden()
        ' All orders are counted before and after, so any row created under the refused key would
        ' show.
        Dim Antes = DCount("*", "Pedidos", "1=1")
        Using d As New Dialogos
            Dim f = Abrir()
            d.Clave("9999")
            f.btnNuevo.PerformClick()
            Assert.Equal({"Contraseña incorrecta o usuario no autorizado"}, d.Mensajes)
            Assert.Equal("", f.NoPedido.Text)
            ' save stays False, so no order counts as in process.
            Assert.False(f.save)
        End Using
        Assert.Equal(Antes, DCount("*", "Pedidos", "1=1"))
    End Sub

    <Fact>
    Public Sub OrdenEnProcesoPideProveedorRequisicionYNoSeCierra()
        Using d As New Dialogos
            Dim f = Abrir()
            d.Clave("1234")
            f.btnNuevo.PerformClick()
            ' The messages follow the steps in order. Saving with nothing chosen asks for the
            ' supplier. btnReqs without a supplier is refused. Closing the requisition list
            ' without a pick leaves no currency, so the next save asks for Moneda. After that,
            ' both closing and btnNuevo are refused while the order is in process.
            f.btnGrabar.PerformClick()
            f.btnReqs.PerformClick()
            Elegir(f.Proveedor, Prov)
            Elegir(f.EnviarA, "COMPRAS MEXICO")
            Elegir(f.MetodoEnv, "PAQUETERIA")
            d.Al(Of FrmReqsAutorizadas)(Sub(r) Clic(r.btnCerrar))
            f.btnReqs.PerformClick()
            f.btnGrabar.PerformClick()
            Clic(f.btnCerrar)
            f.btnNuevo.PerformClick()
            Assert.Equal({"Atención! El campo Proveedor es obligatorio.",
                          "Atención! Primero seleccione un Proveedor",
                          "Atención! El campo Moneda es obligatorio.",
                          "Atención! Hay una Orden de Compra en proceso, Guarda o Cancela para continuar.",
                          "Atención! Hay una Orden de Compra en proceso, Guarda o Cancela para continuar."}, d.Mensajes)
            ' The refused close leaves the form showing.
            Assert.True(f.Visible)
        End Using
    End Sub

End Class
