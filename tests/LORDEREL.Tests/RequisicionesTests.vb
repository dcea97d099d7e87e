''' <summary>
''' Requisitions (FrmRequisicion) as the user works them: capture and save, load, print, duplicate
''' and delete, the purchasing-admin and authorisation keys with their mails, and the rules they
''' rest on (required fields, wrong key, SKU budget exceeded, status locks).
''' </summary>
Public Class RequisicionesTests

    ''' <summary>
    ''' Supplier of every requisition here; choosing it offers the three article codes checked in
    ''' the first test.
    ''' </summary>
    Private Const Prov = "SUMINISTROS INDUSTRIALES DEMO SA DE CV"

    Public Sub New()
        Entorno.Iniciar()
        ' The rate file holds one date;rate entry dated yesterday at 18.2500, the same 18.25 that
        ' Cargada stores in TC.
        IO.File.WriteAllLines(Tasas, {Date.Today.AddDays(-1).ToString("yyyy-MM-dd") & ";18.2500"})
        VarEmail = "admin@lorderel.local"
    End Sub

    Private Shared Sub Tecla(Control As Control, Tecla As Keys)
        ' Calls the control's KeyDown handler directly with the given key, as a key press would.
        Evento(Control, "OnKeyDown", New KeyEventArgs(Tecla))
    End Sub

    ''' <summary>Types the key in the field and presses Enter.</summary>
    Private Shared Sub Clave(Campo As TextBox, Texto As String)
        ' The key fields act on Enter, so setting the text alone does nothing.
        Campo.Text = Texto
        Tecla(Campo, Keys.Enter)
    End Sub

    ''' <summary>
    ''' The next mail form of that kind is sent with its button; the click waits one more turn of
    ''' the message loop, as a user's does (clicked at once, Mono loses the form's Close).
    ''' </summary>
    Private Shared Sub Enviar(Of T As Form)(d As Dialogos, Boton As Func(Of T, Button))
        d.Al(Of T)(Sub(m) m.BeginInvoke(Sub() Boton(m).PerformClick()))
    End Sub

    ''' <summary>An open SKU of the test's own with the given budget, in pesos.</summary>
    Private Shared Sub NuevoSKU(NoSKU As String, Presupuesto As Decimal)
        ' Utilizado starts at 0 and Disponible equals the budget. Authorising moves a
        ' requisition's total from one to the other: a budget of 50000 with 30000 authorised
        ' leaves 30000 used and 20000 available.
        QryInsUpDel("INSERT INTO SKUMaster (NoSKU, Cliente, MonedaSKU, Presupuesto, Utilizado, Disponible, EstatusSKU) VALUES ('" & NoSKU & "', 'CLIENTE DEMO SA DE CV', 'PESOS - MXN', " & Presupuesto & ", 0, " & Presupuesto & ", 'ABIERTO')")
    End Sub

    ''' <summary>
    ''' A requisition of the test's own (next free number, 7601 on) of JUAN PEREZ in pesos with one line of
    ''' Cantidad TUB-001 at 150, loaded in a new form through the search combo.
    ''' </summary>
    Private Shared Function Cargada(d As Dialogos, Estatus As String, NoSKU As String, Cantidad As Integer) As FrmRequisicion
        ' Max keeps the numbers at 7601 or above even when the table's highest is lower.
        Dim No = Math.Max(CInt(DMax("NoReq", "Req")) + 1, 7601)
        ' Price is fixed at 150, so Cantidad sets the total: 1 gives 150, 200 gives 30000.
        Dim Importe = 150 * Cantidad
        ' Stored as PERMITIDA, but the form works out the SKU check again, as
        ' PresupuestoExcedidoNoSeGuardaNiSeCotiza shows.
        QryInsUpDel("INSERT INTO Req (NoReq, Capturo, Estatus, Proveedor, Solicitante, Depto, TipoReq, CargoA, NoSKU, Presupuesto, Disponible, Cliente, MonedaSKU, Prioridad, Moneda, SubTotal, Total, TC, AprobSKU) " &
                    "VALUES (" & No & ", 'admin', '" & Estatus & "', '" & Prov & "', 'JUAN PEREZ', 'MANTENIMIENTO', 'MATERIALES', 'MANTENIMIENTO', '" & NoSKU & "', 0, 0, 'CLIENTE DEMO SA DE CV', 'MXN', 'REGULAR', 'PESOS - MXN', " & Importe & ", " & Importe & ", 18.25, 'PERMITIDA')")
        ' IdReq is the highest Id right after the header insert, which is the header just written.
        QryInsUpDel("INSERT INTO ReqDet (IdReq, NoReq, Linea, Codigo, Descripcion, UDM, Cantidad, Precio, Importe, Prioridad, TipoMov) " &
                    "VALUES (" & DMax("Id", "Req") & ", " & No & ", 1, 'TUB-001', 'TUBO PVC 2 PULG', 'PZA', " & Cantidad & ", 150, " & Importe & ", 'REGULAR', 'ORDENAR')")
        Dim f As New FrmRequisicion
        f.Show()
        ' Loading through the search combo needs the key, set before the choice.
        d.Clave("1234")
        Elegir(f.CboBusReq, No & "-" & Prov)
        Assert.Equal(CStr(No), f.NoReq.Text)
        Return f
    End Function

    ''' <summary>
    ''' Captures a line as the user tabs through it: the code, the quantity, past the price to Add.
    ''' </summary>
    Private Shared Sub Partida(f As FrmRequisicion, Codigo As String, Cantidad As Integer)
        ' Each field takes focus before its text is set and loses it to the next, so whatever the
        ' form does on entering or leaving a field runs as it would for a user.
        f.Codigo.Focus()
        f.Codigo.Text = Codigo
        f.Cantidad.Focus()
        f.Cantidad.Text = CStr(Cantidad)
        f.Precio.Focus()
        f.btnAdd.Focus()
        ' TipoMov is required, or the line is refused.
        f.TipoMov.Text = "ORDENAR"
        f.btnAdd.PerformClick()
    End Sub

    ''' <summary>Double-clicks the grid line to bring it back into the line fields.</summary>
    Private Shared Sub EditarLinea(f As FrmRequisicion, Fila As Integer)
        DobleClic(f.DGVDatos.Rows(Fila).Cells("Codigo"))
    End Sub

    Private Shared Function Lineas(f As FrmRequisicion) As String
        ' One entry per grid row, in the form Linea Codigo xCantidad Importe, joined with a pipe,
        ' e.g. 1 GUA-003 x3 255.00|2 CAB-002 x1 1200.00.
        Return String.Join("|", f.DGVDatos.Rows.Cast(Of DataGridViewRow)().Select(Function(r) r.Cells("Linea").Value & " " & r.Cells("Codigo").Value & " x" & CInt(r.Cells("Cantidad").Value) & " " & CStr(r.Cells("Importe").Value)))
    End Function

    Private Shared Function Moneda(Valor As Decimal) As String
        ' Current-culture currency with two decimals, the way the form's amount boxes show values.
        Return Valor.ToString("C2")
    End Function

    <Fact>
    Public Sub NuevaDesdeElMenuSeCapturaYSeGuarda()
        NuevoSKU("INS-7601", 10000)
        Using d As New Dialogos
            ' Logging in as admin is what puts admin in Capturo.
            Entrar("admin", "admin")
            Formas.FrmMain.BtnCompras.PerformClick()
            Formas.FrmMain.BtnReqElec.PerformClick()
            Dim f = Formas.FrmRequisicion
            d.Clave("1234")
            f.BtnNuevo.PerformClick()
            Assert.Equal({"PENDIENTE", "admin"}, {f.Estatus.Text, f.Capturo.Text})
            Elegir(f.Proveedor, Prov)
            ' Choosing the supplier fills the code list with its articles, in this order.
            Assert.Equal({"CAB-002", "GUA-003", "TUB-001"}, f.Codigo.Items.Cast(Of String)())
            Elegir(f.Solicitante, "JUAN PEREZ-MANTENIMIENTO")
            ' Validated splits the name-department entry into Solicitante and Depto.
            Clic(f.Solicitante, "OnValidated")
            Assert.Equal({"JUAN PEREZ", "MANTENIMIENTO"}, {f.Solicitante.Text, f.Depto.Text})
            f.TipoReq.Text = "MATERIALES"
            f.CargoA.Text = "MANTENIMIENTO"
            f.NoSKU.Text = "INS-7601"
            ' Validating the SKU number fills its available budget, currency and client.
            Clic(f.NoSKU, "OnValidated")
            Assert.Equal({Moneda(10000), "MXN", "CLIENTE DEMO SA DE CV"}, {f.Disponible.Text, f.MonedaSKU.Text, f.Cliente.Text})
            Partida(f, "TUB-001", 4)
            Partida(f, "GUA-003", 2)
            Partida(f, "CAB-002", 1)
            ' TUB-001 x4, GUA-003 x2 and CAB-002 x1 have been added. Grid row 1 (GUA-003) is
            ' brought back and changed to 3, then row 0 (TUB-001) is deleted after a Yes. The two
            ' lines left are renumbered 1 and 2: 3 × 85 = 255 plus 1200 gives a subtotal of 1455.
            EditarLinea(f, 1)
            f.Cantidad.Focus()
            f.Cantidad.Text = "3"
            f.Precio.Focus()
            f.btnAdd.Focus()
            f.btnAdd.PerformClick()
            EditarLinea(f, 0)
            d.Respuesta = DialogResult.Yes
            f.btnDel.PerformClick()
            Assert.Equal("1 GUA-003 x3 255.00|2 CAB-002 x1 1200.00", Lineas(f))
            Assert.Equal(Moneda(1455), f.SubTotal.Text)
            ' 16% of 1455 is 232.80, for a total of 1687.80, under the 10000 available, so the SKU
            ' check stays PERMITIDA.
            f.btnIva16.PerformClick()
            Assert.Equal({Moneda(232.8D), Moneda(1687.8D), "PERMITIDA"}, {f.Iva.Text, f.Total.Text, f.AprobSKU.Text})
            f.BtnGrabar.PerformClick()
            Assert.Equal({"Seguro(a) de eliminar la partida actual?", "Atención! Partida eliminada exitosamente.", "Atención! Registro guardado exitosamente."}, d.Mensajes)
            Assert.Equal(1687.8, DLookupNum("Total", "Req", "NoReq=" & f.NoReq.Text & " AND Estatus='PENDIENTE' AND AprobSKU='PERMITIDA' AND Solicitante='JUAN PEREZ' AND NoSKU='INS-7601'"))
            Assert.True(f.btnImprimir.Enabled)
            f.Close()
            Formas.FrmMain.Hide()
        End Using
        ' The default instance is cleared so the next test gets a new form.
        Formas.FrmRequisicion = Nothing
    End Sub

    <Fact>
    Public Sub CargadaSeImprimeSeDuplicaYSeElimina()
        NuevoSKU("INS-7602", 10000)
        Using d As New Dialogos
            Dim f = Cargada(d, "PENDIENTE", "INS-7602", 2)
            Dim No = CInt(f.NoReq.Text)
            Assert.True(f.BtnGrabar.Enabled AndAlso f.Proveedor.Enabled)
            Dim Encabezado = ""
            d.Al(Of FrmRepUniVCom)(Sub(r)
                                       Encabezado = r.lblEncabezado.Text
                                       r.Close()
                                   End Sub)
            f.btnImprimir.PerformClick()
            ' Printing passes the report the type REQUISICION and the requisition number through
            ' globals.
            Assert.Equal({"Reporte: Requisición Electrónica", "REQUISICION", CStr(No)}, {Encabezado, varTipoReporte, CStr(GlobalVariables.NoReq)})
            ' Duplicating saves a copy under the next number and shows it with the same line,
            ' status and budget check.
            f.BtnDuplicar.PerformClick()
            Assert.Equal({"Atención! Requisición duplicada con éxito, ID: " & No + 1}, d.Mensajes)
            Assert.Equal({CStr(No + 1), "PENDIENTE", "1 TUB-001 x2 300.00", Moneda(10000), "PERMITIDA"}, {f.NoReq.Text, f.Estatus.Text, Lineas(f), f.Disponible.Text, f.AprobSKU.Text})
            ' The copy's line is tied to the copy's own Id, not the original's.
            Assert.Equal(1, DCount("*", "ReqDet", "NoReq=" & No + 1 & " AND IdReq=" & f.Id.Text))
            d.Respuesta = DialogResult.Yes
            f.BtnEliminar.PerformClick()
            Assert.Equal("Atención! Requisición eliminada con éxito.", d.Mensajes.Last())
            ' Only the copy's header and lines are removed; the original stays.
            Assert.Equal({0, 0, 1}, {DCount("*", "Req", "NoReq=" & No + 1), DCount("*", "ReqDet", "NoReq=" & No + 1), DCount("*", "Req", "NoReq=" & No)})
            ' Spaces around the number stop longer numbers that begin with the same digits from
            ' matching.
            Assert.Equal(1, DCount("*", "Bitacora", "Accion='Eliminar Req.' AND Detalle LIKE '% No. REQ: " & No + 1 & " %'"))
            f.Close()
        End Using
    End Sub

    <Fact>
    Public Sub ComprasLaCotizaYLaLiberaConSusCorreos()
        NuevoSKU("INS-7603", 10000)
        Using d As New Dialogos
            Dim f = Cargada(d, "PENDIENTE", "INS-7603", 3)
            Dim No = f.NoReq.Text
            ' The purchasing key unlocks the status choice and btnProcesar.
            Clave(f.AdminCompras, "1234")
            Assert.True(f.Estatus.Enabled AndAlso f.btnProcesar.Enabled)
            Elegir(f.Estatus, "COTIZADA")
            ' The mail handler is set before the click that opens the mail form.
            Enviar(Of frmMail)(d, Function(m) m.btnEnviar)
            f.btnProcesar.PerformClick()
            ' Quoting mails the request PDF, named after the requisition number.
            Esperar(Function() Entorno.CorreoRecibido().Contains("filename=Solicitud-" & No & ".pdf"))
            Assert.Equal("COTIZADA", DLookup("Estatus", "Req", "NoReq=" & No))
            Elegir(f.Estatus, "LIBERADA")
            Enviar(Of frmMail)(d, Function(m) m.btnEnviar)
            f.btnProcesar.PerformClick()
            ' The subject arrives MIME-encoded, so its spaces read =20 and it ends with ?=.
            Esperar(Function() Entorno.CorreoRecibido().Contains("Compra=20No.:=20" & No & "?="))
            Assert.Contains("To: autorizaciones@lorderel.local", Entorno.CorreoRecibido())
            Assert.Equal("LIBERADA", DLookup("Estatus", "Req", "NoReq=" & No))
            ' Neither step raised a message box.
            Assert.Empty(d.Mensajes)
            f.Close()
        End Using
    End Sub

    <Fact>
    Public Sub PreautorizadaYAutorizadaAplicaElPresupuestoDelSKU()
        NuevoSKU("INS-7604", 50000)
        Using d As New Dialogos
            ' 200 × 150 = 30000 pesos, above the 20000-peso limit, so pre-authorisation must come
            ' before authorisation.
            Dim f = Cargada(d, "LIBERADA", "INS-7604", 200)
            Dim No = f.NoReq.Text
            ' Yes answers the question whether to notify the requester, asked after each step.
            d.Respuesta = DialogResult.Yes
            Clave(f.ClavePre, "1234")
            Enviar(Of FrmMailAviso)(d, Function(m) m.btnEnviar)
            Elegir(f.CboPre, "SI")
            Esperar(Function() Entorno.CorreoRecibido().Contains("No.:=20" & No & "=20PRE-AUTORIZADA?="))
            ' A wrong key in the pre-authorisation field gives the second message; the
            ' pre-authorisation already given stays recorded.
            Clave(f.ClavePre, "9999")
            Clave(f.ClaveAut, "1234")
            Enviar(Of FrmMailAviso)(d, Function(m) m.btnEnviar)
            Elegir(f.CboAut, "SI")
            Esperar(Function() Entorno.CorreoRecibido().Contains("No.:=20" & No & "=20AUTORIZADA?="))
            Assert.Equal({"AUTORIZADA", "admin", "admin", "PERMITIDA", "20000.00"},
                         {DLookup("Estatus", "Req", "NoReq=" & No), DLookup("NombrePre", "Req", "NoReq=" & No), DLookup("NombreAut", "Req", "NoReq=" & No), DLookup("AprobSKU", "Req", "NoReq=" & No), CDec(DLookupNum("Disponible", "Req", "NoReq=" & No)).ToString("0.00")})
            ' Authorising charged the requisition's 30000 to the SKU: 50000 − 30000 leaves 20000,
            ' the figure also stored on the requisition.
            Assert.Equal({30000, 20000}, {DLookupNum("Utilizado", "SKUMaster", "NoSKU='INS-7604'"), DLookupNum("Disponible", "SKUMaster", "NoSKU='INS-7604'")})
            Assert.Equal({"Requisición PRE-AUTORIZADA, desea enviar notificación al solicitante?", "Password incorrecto o usuario no autorizado.", "Requisición AUTORIZADA, desea enviar notificación al solicitante?"}, d.Mensajes)
            f.Close()
        End Using
    End Sub

    <Fact>
    Public Sub RechazadaConMotivoAvisaAlSolicitante()
        NuevoSKU("INS-7605", 10000)
        Using d As New Dialogos
            Dim f = Cargada(d, "LIBERADA", "INS-7605", 1)
            Dim No = f.NoReq.Text
            Clave(f.ClaveAut, "1234")
            ' Rejecting without a reason is refused with a message; choosing the reason next
            ' completes the rejection and sends its mail.
            Elegir(f.CboAut, "NO")
            Assert.Equal({"Atención!, Indique Mótivo de rechazo."}, d.Mensajes)
            d.Respuesta = DialogResult.Yes
            Enviar(Of FrmMailAviso)(d, Function(m) m.btnEnviar)
            Elegir(f.MotivoAut, "PRECIO ELEVADO")
            Esperar(Function() Entorno.CorreoRecibido().Contains("No.:=20" & No & "=20RECHAZADA?="))
            ' The recipient is the requester's department address.
            Assert.Contains("mantenimiento@lorderel.local", Entorno.CorreoRecibido())
            Assert.Equal({"RECHAZADA", "NO", "PRECIO ELEVADO"}, {DLookup("Estatus", "Req", "NoReq=" & No), DLookup("CboAut", "Req", "NoReq=" & No), DLookup("MotivoAut", "Req", "NoReq=" & No)})
            ' A rejection leaves the SKU budget untouched.
            Assert.Equal(10000, DLookupNum("Disponible", "SKUMaster", "NoSKU='INS-7605'"))
            f.Close()
        End Using
    End Sub

    <Fact>
    Public Sub MotivoNuevoDelCatalogoYExistenciasConF8()
        Using d As New Dialogos
            Dim f = Cargada(d, "PENDIENTE", "INS-12000", 1)
            ' In the catalogue form, a new concept is typed in the empty new row, saved, then
            ' selected and returned.
            d.Al(Of FrmCatUniversalResponsive)(Sub(c)
                                                    Teclear(c.DGV1.Rows(c.DGV1.NewRowIndex).Cells("Concepto"), "FUERA DE TIEMPO")
                                                    c.btnGuardar.PerformClick()
                                                    c.DGV1.CurrentCell = c.DGV1.Rows.Cast(Of DataGridViewRow)().First(Function(r) "FUERA DE TIEMPO".Equals(r.Cells("Concepto").Value)).Cells(0)
                                                    c.btnSeleccionar.PerformClick()
                                                End Sub)
            Clic(f.BtnCatMotivos)
            ' The returned concept fills the pre-authorisation reason and is also added to the
            ' authorisation reasons.
            Assert.Equal("FUERA DE TIEMPO", f.MotivoPre.Text)
            Assert.Contains("FUERA DE TIEMPO", f.MotivoAut.Items.Cast(Of String)())
            Dim Existencias = False
            d.Al(Of FrmExistArt)(Sub(x)
                                     Existencias = True
                                     x.Close()
                                 End Sub)
            ' F8 sent to the form itself opens the stock form.
            Tecla(f, Keys.F8)
            Assert.True(Existencias)
            Assert.Empty(d.Mensajes)
            f.Close()
        End Using
    End Sub

    <Fact>
    Public Sub ObligatoriosYClaveIncorrecta()
        Using f As New FrmRequisicion, d As New Dialogos
            f.Show()
            d.Clave("9999")
            ' With the wrong key no requisition is started and save stays False.
            f.BtnNuevo.PerformClick()
            Assert.Equal({"", False}, {f.Id.Text, f.save})
            d.Clave("1234")
            f.BtnNuevo.PerformClick()
            ' Each step adds one message in order. An immediate save asks for the supplier. With
            ' the header filled, the save asks for the total. After BtnSum, the save asks for
            ' lines. A line without TipoMov is refused. A wrong purchasing key keeps the status
            ' locked. Closing is refused while a requisition is in process.
            f.BtnGrabar.PerformClick()
            Elegir(f.Proveedor, Prov)
            f.Solicitante.Text = "JUAN PEREZ" : f.Depto.Text = "MANTENIMIENTO" : f.TipoReq.Text = "MATERIALES" : f.CargoA.Text = "MANTENIMIENTO" : f.NoSKU.Text = "INS-12000"
            Clic(f.NoSKU, "OnValidated")
            f.BtnGrabar.PerformClick()
            f.BtnSum.PerformClick()
            f.BtnGrabar.PerformClick()
            f.Codigo.Text = "TUB-001"
            Clic(f.Codigo, "OnValidated")
            f.btnAdd.PerformClick()
            Clave(f.AdminCompras, "9999")
            Assert.False(f.Estatus.Enabled)
            Clic(f.btnCerrar)
            Assert.Equal({"Contraseña incorrecta o usuario no autorizado",
                          "Atención! El campo Proveedor es obligatorio.",
                          "Atención! El campo Total es obligatorio.",
                          "Atención! Capture Partidas en esta Requisición para poder guardar.",
                          "Atención! El campo Tipo Mov. es obligatorio.",
                          "Password incorrecto o usuario no autorizado.",
                          "Atención! Hay una Requisición en proceso, Guarda o Cancela para continuar."}, d.Mensajes)
            Assert.True(f.Visible)
            ' Req holds a row for the number shown, with Capturo admin, although every save here
            ' was refused.
            Assert.Equal("admin", DLookup("Capturo", "Req", "NoReq=" & f.NoReq.Text))
        End Using
    End Sub

    <Fact>
    Public Sub PresupuestoExcedidoNoSeGuardaNiSeCotiza()
        NuevoSKU("INS-7606", 100)
        Using d As New Dialogos
            Dim f = Cargada(d, "PENDIENTE", "INS-7606", 1)
            ' Validating again loads the 100 budget, and btnIva0 recomputes the total without VAT
            ' at 150, which exceeds it.
            Clic(f.NoSKU, "OnValidated")
            f.btnIva0.PerformClick()
            Assert.Equal({"EXCEDIDA", False}, {f.AprobSKU.Text, f.BtnGrabar.Enabled})
            Clave(f.AdminCompras, "1234")
            ' Even with the purchasing key, COTIZADA and LIBERADA are each refused and the status
            ' reverts to PENDIENTE.
            Elegir(f.Estatus, "COTIZADA")
            Assert.Equal("PENDIENTE", f.Estatus.Text)
            Elegir(f.Estatus, "LIBERADA")
            Assert.Equal("PENDIENTE", f.Estatus.Text)
            Assert.Equal({"Atención!, el total de esta requisición EXCEDE el presupuesto disponible para este SKU!",
                          "Atención, Imposible COTIZAR esta requisición por SKU EXCEDIDO.",
                          "Atención, Imposible LIBERAR esta requisición por SKU EXCEDIDO."}, d.Mensajes)
            f.Close()
        End Using
    End Sub

    <Fact>
    Public Sub EstatusBloqueaEdicionYAutorizaciones()
        Using d As New Dialogos
            Dim Autorizada = Cargada(d, "AUTORIZADA", "INS-12000", 1)
            ' An authorised requisition locks save, delete, supplier and adding lines.
            Assert.False(Autorizada.BtnGrabar.Enabled OrElse Autorizada.BtnEliminar.Enabled OrElse Autorizada.Proveedor.Enabled OrElse Autorizada.btnAdd.Enabled)
            ' Pre-authorising it is refused because the SKU was already charged.
            Clave(Autorizada.ClavePre, "1234")
            Autorizada.Close()
            Dim Pendiente = Cargada(d, "PENDIENTE", "INS-12000", 1)
            ' Authorising is refused until purchasing has released the requisition.
            Clave(Pendiente.ClaveAut, "1234")
            Pendiente.Close()
            Dim Liberada = Cargada(d, "LIBERADA", "INS-12000", 200)
            ' At 30000 pesos, a wrong key leaves CboAut disabled. With the right key, choosing SI
            ' is refused for lack of pre-authorisation, CboAut is cleared and the status stays
            ' LIBERADA.
            Clave(Liberada.ClaveAut, "9999")
            Assert.False(Liberada.CboAut.Enabled)
            Clave(Liberada.ClaveAut, "1234")
            Elegir(Liberada.CboAut, "SI")
            Assert.Equal({"LIBERADA", "", "LIBERADA"}, {Liberada.Estatus.Text, Liberada.CboAut.Text, DLookup("Estatus", "Req", "NoReq=" & Liberada.NoReq.Text)})
            Assert.Equal({"Atención!, esta requisición ya fue AUTORIZADA y afectado el SKU, imposible continuar.",
                          "Atención!, Requisición NO LIBERADA por compras, imposible autorizar.",
                          "Password incorrecto o usuario no autorizado.",
                          "Atención!, Requisición con un total mayor a $1,000.00 dolares o $20,000.00 pesos REQUIERE PRE-AUTORIZACION."}, d.Mensajes)
            Liberada.Close()
        End Using
    End Sub

End Class
