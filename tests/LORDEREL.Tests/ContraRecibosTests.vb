''' <summary>
''' Contra-recibos from the program's start (login, the payables menu): capture with the supplier's
''' invoices, term and week, removing an invoice and the GENERAL split, scheduling, loading,
''' printing, mailing and cancelling; the rules they rest on; and the contra-recibo list.
''' </summary>
Public Class ContraRecibosTests

    Private Const Prov = "PROVEEDOR CR 8000 SA DE CV"
    ''' <summary>
    ''' xUnit builds a new instance for each test, so this shared flag keeps the seed rows below
    ''' from being inserted more than once per run.
    ''' </summary>
    Private Shared Datos As Boolean

    Public Sub New()
        Entorno.Iniciar()
        ' Logging in asks Banxico for today's rate; the stand-in serves yesterday's.
        IO.File.WriteAllLines(Tasas, {Date.Today.AddDays(-1).ToString("yyyy-MM-dd") & ";18.2500"})
        If Datos Then Exit Sub
        Datos = True
        ' The email address lets the contra-recibo be mailed; Plazo 15 gives the 15-day term and
        ' due date the capture test expects.
        QryInsUpDel("INSERT INTO Proveedores (RazonSoc, email1, Plazo) VALUES ('" & Prov & "', 'cxp.8000@lorderel.local', 15)")
        ' A term of 4000 days puts the due date far beyond any week that Semana creates, which
        ' SinSemanaNoSePrograma relies on.
        QryInsUpDel("INSERT INTO Proveedores (RazonSoc, Plazo) VALUES ('PROVEEDOR CR 8900 SIN SEMANA', 4000)")
        QryInsUpDel("INSERT INTO Pedidos (NoPedido, Fecha, Proveedor) VALUES (8000, '2026-01-05', '" & Prov & "')")
        ' A GENERAL SKU whose PrcIns 60 and PrcMaq 40 split a total 60/40, e.g. 1500 into 900 and
        ' 600.
        QryInsUpDel("INSERT INTO SKUMaster (NoReg, NoSKU, TipoSKU, PrcIns, PrcMaq) VALUES (8001, 'GEN-8001', 'GENERAL', 60, 40)")
    End Sub

    ''' <summary>A reception of order 8000 with its invoice, free for a contra-recibo.</summary>
    Private Shared Sub Recepcion(Factura As String, SKU As String, Total As Integer, Optional Proveedor As String = Prov)
        ' EstatusCR DISPONIBLE makes the invoice eligible for a contra-recibo; the values are
        ' concatenated straight into the SQL.
        QryInsUpDel("INSERT INTO RecepPed (NoPedido, NoSKU, NoFactura, FechaFac, Total, Moneda, Proveedor, EstatusCR) VALUES (8000, '" & SKU & "', '" & Factura & "', '2026-01-06', " & Total & ", 'PESOS - MXN', '" & Proveedor & "', 'DISPONIBLE')")
    End Sub

    ''' <summary>The week of a date; one is added when no week covers it (the seed has none).</summary>
    Private Shared Function Semana(Fecha As Date) As Integer
        Dim Criterio = "'" & Fecha.ToString("yyyy-MM-dd") & "' BETWEEN Desde AND Hasta"
        If DCount("*", "Semanas", Criterio) = 0 Then
            ' The added week spans only that one day, with IdSemana one above the current maximum;
            ' e.g. a maximum of 10 gives week 11 from Fecha to Fecha.
            QryInsUpDel("INSERT INTO Semanas (IdSemana, Desde, Hasta, Periodo) VALUES (" & (DMax("IdSemana", "Semanas") + 1) & ", '" & Fecha.ToString("yyyy-MM-dd") & "', '" & Fecha.ToString("yyyy-MM-dd") & "', " & Fecha.Year & ")")
        End If
        Return CInt(DLookupNum("IdSemana", "Semanas", Criterio))
    End Function

    ''' <summary>Picks an item of a combo as the user does, committing it even when it was already chosen.</summary>
    Private Shared Sub Elegir(Combo As ComboBox, Texto As String)
        ' Clearing the index first means setting it always changes it, so index-change handlers
        ' run as well as the commit event that Entorno.Elegir raises.
        Combo.SelectedIndex = -1
        Entorno.Elegir(Combo, Texto)
    End Sub

    ''' <summary>Double-clicks the grid row whose column holds the value.</summary>
    Private Shared Sub DobleClic(Grid As DataGridView, Columna As String, Valor As String)
        ' First throws when no row holds the value.
        Entorno.DobleClic(Grid.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells(Columna).Value) = Valor).Cells(Columna))
    End Sub

    ''' <summary>Logs in and opens a payables screen from the menu.</summary>
    Private Shared Sub Abrir(Boton As Button)
        Formas.FrmMain.Hide()
        ' The login form is disposed once the main menu shows.
        Entrar("admin", "admin").Dispose()
        Formas.FrmMain.BtnCuentasP.PerformClick()
        ' If the first click left the payables panel hidden, a second click shows it.
        If Not Formas.FrmMain.PanelCxP.Visible Then Formas.FrmMain.BtnCuentasP.PerformClick()
        Boton.PerformClick()
    End Sub

    ''' <summary>Opens Contra-recibos, starts a new one with the key, and picks type, supplier, invoices and currency.</summary>
    Private Shared Function Capturar(d As Dialogos, Tipo As String, Proveedor As String, ParamArray Facturas() As String) As FrmContraRec
        Abrir(Formas.FrmMain.BtnContraR)
        Dim CR = Formas.FrmContraRec
        ' The key is registered before btnNuevo, which asks for it; the document number is
        ' assigned then.
        d.Clave("1234")
        CR.btnNuevo.PerformClick()
        Elegir(CR.Tipo, Tipo)
        Elegir(CR.Proveedor, Proveedor)
        For Each Factura In Facturas
            Elegir(CR.NoFactura, Factura)
        Next
        ' The currency is set directly, without raising a commit event.
        CR.Moneda.SelectedItem = "PESOS - MXN"
        Return CR
    End Function

    ''' <summary>
    ''' Captures and saves a GENERAL contra-recibo with the invoices, closes the screen and opens the
    ''' saved one again through the search.
    ''' </summary>
    Private Shared Function Guardado(d As Dialogos, ParamArray Facturas() As String) As FrmContraRec
        Dim CR = Capturar(d, "GENERAL", Prov, Facturas)
        ' The number is read before saving, because the saved document is reopened by it.
        Dim Numero = CR.NoDoc.Text
        CR.btnGrabar.PerformClick()
        Clic(CR.btnCerrar)
        ' Waits until the form is really closed, so the menu opens a fresh screen rather than the
        ' old one.
        Esperar(Function() Not CheckForm(CR))
        Abrir(Formas.FrmMain.BtnContraR)
        ' Choosing from the search also asks for the key; the search items read number-supplier.
        d.Clave("1234")
        Elegir(Formas.FrmContraRec.CboBusCR, Numero & "-" & Prov)
        Return Formas.FrmContraRec
    End Function

    Private Shared Function Estatus(Factura As String) As String
        Return DLookup("EstatusCR", "RecepPed", "NoFactura='" & Factura & "'")
    End Function

    Private Shared Sub Cerrar()
        ' Setting a My.Forms default instance to Nothing disposes it, so the next test gets new
        ' screens.
        Formas.FrmContraRec = Nothing
        Formas.FrmContraRecList = Nothing
        Formas.FrmMain.Hide()
    End Sub

    <Fact>
    Public Sub SeCapturaRecalculaYPrograma()
        Recepcion("FAC-8001", "GEN-8001", 1000)
        Recepcion("FAC-8002", "GEN-8001", 500)
        ' The week must exist before capture so the screen can fill Semana from the due date.
        Dim Sem = Semana(Date.Today.AddDays(15))
        ' The next document number is one above the largest in CxPag; e.g. a maximum of 41 expects
        ' "42".
        Dim Siguiente = CInt(DMax("NoDoc", "CxPag")) + 1
        Using d As New Dialogos
            Dim CR = Capturar(d, "GENERAL", Prov, "FAC-8001", "FAC-8002")
            Assert.Equal(CStr(Siguiente), CR.NoDoc.Text)
            Assert.Subset(New HashSet(Of String)(CR.NoFactura.Items.Cast(Of String)()), New HashSet(Of String)({"FAC-8001", "FAC-8002"}))
            Assert.DoesNotContain("FAC-1001", CR.NoFactura.Items.Cast(Of String)())
            Assert.Equal({"Plazo de pago 15 dias.", CStr(Sem), "admin"}, {CR.LblCredito.Text, CR.Semana.Text, CR.Elaboro.Text})
            Assert.Equal(Date.Today.AddDays(15), CR.FechaProg.Value.Date)
            Assert.Equal({"FAC-8001, FAC-8002", "2"}, {CR.Facturas.Text, CR.NumFacts.Text})
            Assert.Equal({1500.ToString("C2"), 900.ToString("C2"), 600.ToString("C2")}, {CR.TotalDoc.Text, CR.TotalIns.Text, CR.TotalMaq.Text})

            ' Double-clicking loads the row into the edit fields; Yes then confirms the removal.
            DobleClic(CR.DGVFacturas, "NoFactura", "FAC-8001")
            d.Respuesta = DialogResult.Yes
            CR.btnDelReg.PerformClick()
            Assert.Equal({"FAC-8002", "1"}, {CR.Facturas.Text, CStr(CR.DGVFacturas.Rows(0).Cells("Linea").Value)})
            ' Removing the 1000 invoice leaves 500, split 300 and 200.
            Assert.Equal({500.ToString("C2"), 300.ToString("C2"), 200.ToString("C2")}, {CR.TotalDoc.Text, CR.TotalIns.Text, CR.TotalMaq.Text})

            CR.btnGrabar.PerformClick()
            Assert.Equal("Atención! Documento programado con éxito.", d.Mensajes.Last())
            CR.btnNuevo.PerformClick()
            Elegir(CR.CboBusCR, Siguiente & "-" & Prov)
            ' With a new document already started, picking a saved one is refused, and the new one
            ' has taken the next number.
            Assert.Equal({"Atención! Hay un CR en proceso, Guarda o Cancela para continuar.", CStr(Siguiente + 1)}, {d.Mensajes.Last(), CR.NoDoc.Text})
        End Using
        Assert.Equal({"PROGRAMADO", CStr(Sem), "500", "FAC-8002"}, {DLookup("Estatus", "CxPag", "NoDoc=" & Siguiente), CStr(DLookupNum("Semana", "CxPag", "NoDoc=" & Siguiente)), CStr(DLookupNum("TotalDoc", "CxPag", "NoDoc=" & Siguiente)), DLookup("Facturas", "CxPag", "NoDoc=" & Siguiente)})
        ' The removed invoice is freed again and the kept one is marked as used.
        Assert.Equal({"DISPONIBLE", "PROCESADO"}, {Estatus("FAC-8001"), Estatus("FAC-8002")})
        Cerrar()
    End Sub

    <Fact>
    Public Sub SeBuscaImprimeEnviaYCancela()
        Recepcion("FAC-8011", "GEN-8001", 1250)
        Semana(Date.Today.AddDays(15))
        Dim Texto = ""
        Using d As New Dialogos
            Dim CR = Guardado(d, "FAC-8011")
            Dim Numero = CR.NoDoc.Text
            Assert.Equal({Numero, "PROGRAMADO", "FAC-8011", 1250.ToString("C2")}, {CR.NoDoc.Text, CR.Estatus.Text, CR.Facturas.Text, CR.TotalDoc.Text})

            d.Al(Of FrmRepUniVCxP)(Sub(f)
                                       Texto = f.RPVDatos.Controls(0).Text
                                       f.Close()
                                   End Sub)
            CR.btnImprimir.PerformClick()
            Assert.Contains(Prov, Texto)
            ' The report spells the total out in words.
            Assert.Contains("MonedaTexto: MIL DOSCIENTOS CINCUENTA PESOS 00/100 M.N.", Texto)

            d.Al(Of frmMail)(Sub(f) f.btnEnviar.PerformClick())
            CR.btnMail.PerformClick()
            ' The mail goes out while the form events are pumped, so the test waits until the
            ' server has printed the PDF's name.
            Esperar(Function() CorreoRecibido().Contains("CR-" & Numero & ".pdf"))
            Assert.Contains("Subject:  Contra Recibo No.: " & Numero & " - de EMPRESA DEMO", CorreoRecibido())

            d.Respuesta = DialogResult.Yes
            CR.btnEliminar.PerformClick()
            Assert.Equal("Atención! Contra Recibo eliminado con éxito.", d.Mensajes.Last())
            Assert.Equal({0, 0}, {DCount("*", "CxPag", "NoDoc=" & Numero), DCount("*", "CxPagDet", "NoDoc=" & Numero)})
            Assert.Equal("DISPONIBLE", Estatus("FAC-8011"))
            ' The space after the number in the LIKE pattern keeps document 1 from matching an
            ' entry for document 12.
            Assert.Equal(1, DCount("*", "Bitacora", "Accion='Eliminar CR' AND Detalle LIKE '%NoDoc: " & Numero & " %'"))
        End Using
        Cerrar()
    End Sub

    <Fact>
    Public Sub DobleClicQuitaFacturaDeContraReciboGuardado()
        Recepcion("FAC-8051", "GEN-8001", 700)
        Recepcion("FAC-8052", "GEN-8001", 300)
        Semana(Date.Today.AddDays(15))
        Using d As New Dialogos
            Dim CR = Guardado(d, "FAC-8051", "FAC-8052")
            Dim Numero = CR.NoDoc.Text
            DobleClic(CR.DGVFacturas, "NoFactura", "FAC-8051")
            Assert.Equal({"1", "FAC-8051"}, {CR.Linea.Text, CR.NoFactura.Text})
            d.Respuesta = DialogResult.Yes
            CR.btnDelReg.PerformClick()
            Assert.Equal({"FAC-8052", 300.ToString("C2")}, {CR.Facturas.Text, CR.TotalDoc.Text})
            ' The detail rows are already renumbered in the database before btnGrabar.
            Assert.Equal({"1 FAC-8052"}, QryConsulta("SELECT Linea, NoFactura FROM CxPagDet WHERE NoDoc=" & Numero).Tables(0).Rows.Cast(Of DataRow)().Select(Function(r) r("Linea") & " " & r("NoFactura")))
            Assert.Equal({"DISPONIBLE", "PROCESADO"}, {Estatus("FAC-8051"), Estatus("FAC-8052")})
            CR.btnGrabar.PerformClick()
            Assert.Equal(300, DLookupNum("TotalDoc", "CxPag", "NoDoc=" & Numero))
        End Using
        Cerrar()
    End Sub

    <Fact>
    Public Sub FacturaRepetidaODeOtroTipoNoSeAgrega()
        Recepcion("FAC-8021", "GEN-8001", 100)
        Recepcion("FAC-8022", "INS-8022", 200)
        Using d As New Dialogos
            ' FAC-8021 comes twice and FAC-8022 holds a non-GENERAL SKU, so only the first pick is
            ' added.
            Dim CR = Capturar(d, "GENERAL", Prov, "FAC-8021", "FAC-8021", "FAC-8022")
            Assert.Equal({"Factura agregada correctamente.",
                          "Atención! Esta factura ya fue agregada a este documento.",
                          "Atención!, El SKU INS-8022 de esta Factura no corresponde al tipo GENERAL"}, d.Mensajes)
            Assert.Equal({"FAC-8021", "1"}, {CR.Facturas.Text, CR.NumFacts.Text})
        End Using
        Cerrar()
    End Sub

    <Fact>
    Public Sub ClaveIncorrectaNoIniciaContraRecibo()
        ' The criterion 1=1 counts every CxPag row.
        Dim Antes = DCount("*", "CxPag", "1=1")
        Using d As New Dialogos
            Abrir(Formas.FrmMain.BtnContraR)
            d.Clave("9999")
            Formas.FrmContraRec.btnNuevo.PerformClick()
            Assert.Equal({"Contraseña incorrecta o usuario no autorizado"}, d.Mensajes)
        End Using
        ' A refused key leaves the screen without a document number.
        Assert.Equal("", Formas.FrmContraRec.NoDoc.Text)
        Assert.Equal(Antes, DCount("*", "CxPag", "1=1"))
        Cerrar()
    End Sub

    <Fact>
    Public Sub SinSemanaNoSePrograma()
        Recepcion("FAC-8031", "GEN-8001", 300, "PROVEEDOR CR 8900 SIN SEMANA")
        Using d As New Dialogos
            Dim CR = Capturar(d, "GENERAL", "PROVEEDOR CR 8900 SIN SEMANA", "FAC-8031")
            ' No week covers a due date 4000 days ahead, so Semana stays empty.
            Assert.Equal("", CR.Semana.Text)
            CR.btnGrabar.PerformClick()
            ' Saving fails, no header row is written and the invoice stays free.
            Assert.Contains("InvalidCastException", d.Mensajes.Last())
            Assert.Equal("", DLookup("Estatus", "CxPag", "NoDoc=" & CR.NoDoc.Text))
        End Using
        Assert.Equal("DISPONIBLE", Estatus("FAC-8031"))
        Cerrar()
    End Sub

    <Fact>
    Public Sub ListaFiltraPorSemanaAbreEImprime()
        Recepcion("FAC-8041", "GEN-8001", 400)
        Dim Sem = Semana(Date.Today.AddDays(15))
        Dim Numero = ""
        Dim Texto = ""
        Using d As New Dialogos
            Dim CR = Capturar(d, "GENERAL", Prov, "FAC-8041")
            Numero = CR.NoDoc.Text
            CR.btnGrabar.PerformClick()
            Clic(CR.btnCerrar)
            Esperar(Function() Not CheckForm(CR))

            Abrir(Formas.FrmMain.BtnContraRList)
            Dim Lista = Formas.FrmContraRecList
            ' Rereads the grid on each call, so every check sees the current filter.
            Dim Numeros = Function() Lista.DGVDatos.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells("NoDoc").Value)).ToList()
            Assert.Contains(Numero, Numeros())
            Lista.bsCriterio.ComboBox.SelectedIndex = Lista.bsCriterio.ComboBox.FindStringExact("No. Factura")
            Lista.bsFiltro.Text = "FAC-8041"
            ' The filter is applied when Enter is pressed in its box.
            Evento(Lista.bsFiltro.TextBox, "OnKeyDown", New KeyEventArgs(Keys.Enter))
            Assert.Equal({Numero}, Numeros())

            d.Al(Of FrmRepUniHCxP)(Sub(f)
                                       Texto = f.RPVDatos.Controls(0).Text
                                       f.Close()
                                   End Sub)
            Lista.btnPrint.PerformClick()
            Assert.Contains("FAC-8041", Texto)

            ' The week items are DataRowViews whose DisplayText starts with the week number and a
            ' space; the space keeps week 12 from matching 120.
            Elegir(Lista.Semana, Lista.Semana.Items.Cast(Of DataRowView)().Select(Function(r) CStr(r("DisplayText"))).First(Function(t) t.StartsWith(Sem & " ")))
            Assert.Contains(Numero, Numeros())
            d.Al(Of FrmRepUniVCxP)(Sub(f)
                                       Texto = f.RPVDatos.Controls(0).Text
                                       f.Close()
                                   End Sub)
            Lista.btnPorPagar.PerformClick()
            Assert.Contains("FAC-8041", Texto)

            d.Clave("1234")
            ' Double-clicking a listed document asks for the key and opens it in FrmContraRec.
            DobleClic(Lista.DGVDatos, "NoDoc", Numero)
        End Using
        Assert.Equal({Numero, "PROGRAMADO", "FAC-8041"}, {Formas.FrmContraRec.NoDoc.Text, Formas.FrmContraRec.Estatus.Text, CStr(Formas.FrmContraRec.DGVFacturas.Rows(0).Cells("NoFactura").Value)})
        Cerrar()
    End Sub

End Class
