Imports System.Globalization

''' <summary>
''' Payables from the main menu: applying payments (FrmAppPagos, FrmAplicarP), the paid documents
''' (FrmGastosGral) and the payment weeks (FrmSemanas).
''' </summary>
Public Class PagosTests

    ''' <summary>
    ''' Read once when the class is first used, so all tests and document dates count from the same
    ''' day even if a run crosses midnight.
    ''' </summary>
    Private Shared ReadOnly Hoy As Date = Date.Today

    Public Sub New()
        Entorno.Iniciar()
    End Sub

    ''' <summary>
    ''' ISO text is used both inside the SQL literals and when comparing stored dates, so neither
    ''' depends on the thread culture.
    ''' </summary>
    Private Shared Function Txt(Fecha As Date) As String
        Return Fecha.ToString("yyyy-MM-dd")
    End Function

    ''' <summary>Logs in as admin and leaves the main menu on screen.</summary>
    Private Shared Sub Entrar()
        ' The login runs inside a Dialogos scope so any box it raises gets handled instead of
        ' blocking the test.
        Using d As New Dialogos
            Entorno.Entrar("admin", "admin")
        End Using
    End Sub

    ''' <summary>Picks a search field in the navigator and presses Enter in the filter box.</summary>
    Private Shared Sub Filtrar(Criterio As ToolStripComboBox, Filtro As ToolStripTextBox, Campo As String, Texto As String)
        Criterio.ComboBox.Text = Campo
        Filtro.Text = Texto
        ' Evento calls the filter box's OnKeyDown with Enter, which makes the navigator apply the
        ' chosen field and text.
        Evento(Filtro.TextBox, "OnKeyDown", New KeyEventArgs(Keys.Enter))
    End Sub

    Private Shared Function Docs(Grid As DataGridView) As List(Of Integer)
        Return Grid.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CInt(r.Cells("NoDoc").Value)).ToList()
    End Function

    Private Shared Function Monto(Caja As TextBox) As Decimal
        ' An empty box counts as zero. Other text is parsed in currency style under the current
        ' culture, so "$1,750.50" reads as 1750.50.
        Return If(Caja.Text = "", 0D, Decimal.Parse(Caja.Text, NumberStyles.Currency))
    End Function

    ''' <summary>Clicks a report button and gives the text of the report form it opens.</summary>
    Private Shared Function Reporte(Of T As Form)(Boton As ToolStripButton) As String
        ' The handler keeps the report form and the text of the first child of its RPVDatos
        ' control, then closes the form so the button click can return.
        Dim Texto = "", Forma As T = Nothing
        Using d As New Dialogos
            d.Al(Of T)(Sub(r)
                           Forma = r
                           Texto = r.Controls("RPVDatos").Controls(0).Text
                           r.Close()
                       End Sub)
            Boton.PerformClick()
            Assert.Empty(d.Mensajes)
        End Using
        ' The form is disposed only after the handler has closed it. If no report opened, Forma is
        ' still Nothing and the test fails here.
        Forma.Dispose()
        Return Texto
    End Function

    ''' <summary>A document with one order line behind it, unpaid unless FechaPago is given.</summary>
    Private Shared Sub Documento(Doc As Integer, FechaProg As Date, Tipo As String, Moneda As String, TotalIns As Decimal, TotalMaq As Decimal, Optional FechaPago As Date? = Nothing)
        ' A paid document gets Pagado 1, the payment date and a BancoIns of BAJIO plus its number,
        ' such as BAJIO9201, which the expenses test filters on. An unpaid one gets 0, NULL and an
        ' empty bank.
        Dim Pago = If(FechaPago.HasValue, "1, '" & Txt(FechaPago.Value) & "', 'BAJIO" & Doc & "'", "0, NULL, ''")
        ' TotalDoc is the sum of both parts. The supplier and invoice carry the document number so
        ' each test can find its own rows.
        QryInsUpDel("INSERT INTO CxPag (NoDoc, Fecha, FechaProg, Tipo, Proveedor, Facturas, TotalDoc, TotalIns, TotalMaq, Moneda, Pagado, FechaPago, BancoIns) VALUES (" & Doc & ", '" & Txt(Hoy) & "', '" & Txt(FechaProg) & "', '" & Tipo & "', 'PROV PAGOS " & Doc & "', 'FAC-" & Doc & "', " & (TotalIns + TotalMaq) & ", " & TotalIns & ", " & TotalMaq & ", '" & Moneda & "', " & Pago & ")")
        ' The header's IdReg is read back after its insert because the detail row must point to
        ' it.
        QryInsUpDel("INSERT INTO CxPagDet (IdDoc, NoDoc, Linea, NoOC, Proveedor, TotalFac, Moneda) VALUES (" & DLookup("IdReg", "CxPag", "NoDoc=" & Doc) & ", " & Doc & ", 1, " & Doc & ", 'PROV PAGOS " & Doc & "', " & (TotalIns + TotalMaq) & ", '" & Moneda & "')")
        ' NoPedido equals the document number. The order line carries NoDoc only when the document
        ' is paid, and 0 otherwise.
        QryInsUpDel("INSERT INTO PedidosDet (IdPedido, NoPedido, Linea, Codigo, Descripcion, Cantidad, Importe, Email, NoDoc) VALUES (0, " & Doc & ", 1, 'PZ-" & Doc & "', 'PIEZA " & Doc & "', 1, " & (TotalIns + TotalMaq) & ", 'produccion@lorderel.local', " & If(FechaPago.HasValue, Doc, 0) & ")")
    End Sub

    <Fact>
    Public Sub PagoAplicadoDesdeElMenu()
        ' es-MX fixes the currency text checked below. The Finally block restores the previous
        ' culture for the other tests.
        Dim Cultura = Threading.Thread.CurrentThread.CurrentCulture
        Threading.Thread.CurrentThread.CurrentCulture = New CultureInfo("es-MX")
        Try
            Documento(9101, Hoy.AddDays(-2), "GENERAL", "PESOS - MXN", 1250.5D, 500D)
            ' Both accounts are in the same currency but have different owners, so the checks
            ' below can prove each bank list offers only its own owner's accounts.
            QryInsUpDel("INSERT INTO Bancos (Banco, Cuenta, Moneda, Propietario) VALUES ('BAJIO', '9101000001', 'PESOS - MXN', 'INSTALACIONES')")
            QryInsUpDel("INSERT INTO Bancos (Banco, Cuenta, Moneda, Propietario) VALUES ('AZTECA', '9101000002', 'PESOS - MXN', 'MAQUINADOS')")
            Entrar()
            Using d As New Dialogos
                d.Clave("1234")
                Formas.FrmMain.BtnCuentasP.PerformClick()
                Formas.FrmMain.BtnAppPagos.PerformClick()
            End Using
            Dim f = Formas.FrmAppPagos
            Filtrar(f.bsCriterio, f.bsFiltro, "No. Doc.", "9101")
            Assert.Equal({9101}, Docs(f.DGVDatos))
            Dim Ins As List(Of String) = Nothing, Maq As List(Of String) = Nothing
            Using d As New Dialogos
                ' Yes answers the confirmation that the document will be marked paid.
                d.Respuesta = DialogResult.Yes
                ' Opening FrmAplicarP runs this handler. It picks a bank on each side, types both
                ' amounts, and raises the same SelectionChangeCommitted and Leave handlers a user
                ' would before accepting with btnLogin.
                d.Al(Of FrmAplicarP)(Sub(a)
                                         Ins = a.BancoIns.Items.Cast(Of DataRowView)().Select(Function(r) r("DisplayText").ToString()).ToList()
                                         Maq = a.BancoMaq.Items.Cast(Of DataRowView)().Select(Function(r) r("DisplayText").ToString()).ToList()
                                         a.BancoIns.SelectedIndex = Ins.IndexOf("BAJIO 9101000001 PESOS - MXN")
                                         Evento(a.BancoIns, "OnSelectionChangeCommitted", EventArgs.Empty)
                                         a.RefBancIns.Text = "TRF-9101"
                                         a.PagoIns.Text = "1250.50"
                                         Evento(a.PagoIns, "OnLeave", EventArgs.Empty)
                                         a.BancoMaq.SelectedIndex = Maq.IndexOf("AZTECA 9101000002 PESOS - MXN")
                                         Evento(a.BancoMaq, "OnSelectionChangeCommitted", EventArgs.Empty)
                                         a.PagoMaq.Text = "500"
                                         Evento(a.PagoMaq, "OnLeave", EventArgs.Empty)
                                         ' A left mouse-down on FechaPago fills the payment date.
                                         ' Without it the form stops with the required-date
                                         ' message, as the next test shows with a right click.
                                         Evento(a.FechaPago, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
                                         a.btnLogin.PerformClick()
                                     End Sub)
                f.btnEditar.PerformClick()
                Assert.Equal({"Atención! Esta acción dará por pagado el documento actual. ¿Está seguro(a) de continuar?"}, d.Mensajes)
            End Using
            ' Leave reformats each amount. The total is 1250.50 + 500 = 1750.50, the document's
            ' TotalDoc, shown in es-MX currency.
            Assert.Equal({"$1,750.50", "$1,250.50", "$500.00"}, {Formas.FrmAplicarP.Total.Text, Formas.FrmAplicarP.PagoIns.Text, Formas.FrmAplicarP.PagoMaq.Text})
            Assert.Contains("BANORTE 0101010101 PESOS - MXN", Ins)
            Assert.DoesNotContain("AZTECA 9101000002 PESOS - MXN", Ins)
            Assert.DoesNotContain("BAJIO 9101000001 PESOS - MXN", Maq)
            Dim Pago = QryConsulta("SELECT Pagado, Estatus, FechaPago, Aplico, BancoIns, CuentaIns, RefBancIns, PagoIns, BancoMaq, CuentaMaq, PagoMaq FROM CxPag WHERE NoDoc=9101").Tables(0).Rows(0)
            ' Dates go through Txt and other values through invariant text, so the comparison
            ' ignores the es-MX culture. The amounts come back with two decimals: 1250.50 and
            ' 500.00.
            Assert.Equal({"True", "PAGADO", Txt(Hoy), "admin", "BAJIO", "9101000001", "TRF-9101", "1250.50", "AZTECA", "9101000002", "500.00"},
                         Pago.ItemArray.Select(Function(v) If(TypeOf v Is Date, Txt(CDate(v)), Convert.ToString(v, CultureInfo.InvariantCulture))))
            ' Paying writes the document number and payment date onto the order line, which was
            ' inserted unpaid with NoDoc 0.
            Dim Pedido = QryConsulta("SELECT NoDoc, FechaPago FROM PedidosDet WHERE NoPedido=9101").Tables(0).Rows(0)
            Assert.Equal({"9101", Txt(Hoy)}, {CStr(Pedido(0)), Txt(CDate(Pedido(1)))})
            Assert.Empty(Docs(f.DGVDatos).Where(Function(n) n = 9101))
            Clic(f.btnCerrar)
            ' Esperar repeats the check until CheckForm no longer finds the form.
            Esperar(Function() Not CheckForm(f))
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = Cultura
            Formas.FrmAplicarP = Nothing
            Formas.FrmAppPagos = Nothing
            Formas.FrmMain.Hide()
        End Try
    End Sub

    <Fact>
    Public Sub PagoQueNoCubreElTotalSinFechaOCanceladoNoSeAplica()
        Documento(9102, Hoy, "GENERAL", "PESOS - MXN", 600D, 400D)
        ' NoDoc and TipoReg are set before the form is shown. NoDoc holds the header's IdReg, not
        ' the document number.
        NoDoc = CInt(DLookup("IdReg", "CxPag", "NoDoc=9102"))
        TipoReg = "GENERAL"
        Using a As New FrmAplicarP, d As New Dialogos
            a.Show()
            a.NoDoc.Text = "9102"
            a.Total.Text = 1000D.ToString("C2")
            ' The payments must equal the 1000 total exactly. Both 600 + 400.01 and 600 + nothing
            ' are refused as not covering it. 600 + 400 matches, but the right click leaves the
            ' date empty.
            For Each Pagos In {({"600", "400.01"}), ({"600", ""}), ({"600", "400"})}
                a.PagoIns.Text = Pagos(0)
                a.PagoMaq.Text = Pagos(1)
                If Pagos(1) = "400" Then Evento(a.FechaPago, "OnMouseDown", New MouseEventArgs(MouseButtons.Right, 1, 5, 5, 0))
                a.btnLogin.PerformClick()
            Next
            ' This time a left click sets the date. Answering No to the confirmation aborts, so
            ' the document stays unpaid.
            d.Respuesta = DialogResult.No
            Evento(a.FechaPago, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
            a.btnLogin.PerformClick()
            Dim NoCubre = "Atención! El pago realizado no cubre el monto del documento. Imposible realizar pago."
            Assert.Equal({NoCubre, NoCubre, "Atención! El campo Fecha de Pago es obligatorio.",
                          "Atención! Esta acción dará por pagado el documento actual. ¿Está seguro(a) de continuar?", "Operación abortada!"}, d.Mensajes)
        End Using
        Assert.Equal("False", DLookup("Pagado", "CxPag", "NoDoc=9102"))
        ' A MAQUINADOS document is paid from the MAQUINADOS account only.
        TipoReg = "MAQUINADOS"
        Using a As New FrmAplicarP
            a.Show()
            Assert.Equal({False, False, True, True}, {a.BancoIns.Enabled, a.PagoIns.Enabled, a.BancoMaq.Enabled, a.PagoMaq.Enabled})
        End Using
    End Sub

    <Fact>
    Public Sub AdeudoPorMonedaSeparaLosDocumentosVencidosPorAntiguedad()
        Using f As New FrmAppPagos
            f.Show()
            ' The boxes hold 0–8, 9–15, 16–30 and over 30 days overdue, then the dollar and peso
            ' totals. Their earlier values are subtracted so documents from other tests do not
            ' count.
            Dim Cajas = {f.RecD8, f.RecD15, f.RecD30, f.RecD30Mas, f.TotalDls, f.TotalMxn}
            Dim Antes = Cajas.Select(Function(c) Monto(c)).ToArray()
            ' Days before today and amounts: each bucket takes its two ends, the last one a day
            ' past 30, and a document due in 3 days counts in the total only.
            Dim Dias = {0, 8, 9, 15, 16, 30, 31, -3}
            For i = 0 To Dias.Length - 1
                ' The amounts are the powers of two from 1 to 128, so each box's increase shows
                ' exactly which documents it took. For example, 1 + 2 comes from the documents 0
                ' and 8 days overdue, and 255 is all eight in the dollar total.
                Documento(9121 + i, Hoy.AddDays(-Dias(i)), "GENERAL", "DOLAR - USD", CDec(2 ^ i), 0D)
            Next
            f.CalcularAdeudo()
            ' The peso total does not move because every document here is in dollars.
            Assert.Equal({1D + 2, 4D + 8, 16D + 32, 64D, 255D, 0D}, Cajas.Select(Function(c, i) Monto(c) - Antes(i)))
            f.btnVerTodos.PerformClick()
            ' 9127 fell due 31 days ago and 9128 falls due in 3 days. Only the overdue one is
            ' listed.
            Assert.Contains(9127, Docs(f.DGVDatos))
            Assert.DoesNotContain(9128, Docs(f.DGVDatos))
        End Using
    End Sub

    <Fact>
    Public Sub DocumentosAPagarSeFiltranEImprimen()
        Documento(9111, Hoy, "INSTALACIONES", "PESOS - MXN", 100D, 0D)
        Documento(9112, Hoy.AddDays(-1), "MAQUINADOS", "DOLAR - USD", 0D, 200D)
        ' Only 9111 is given week 47, so the Semana filter singles it out.
        QryInsUpDel("UPDATE CxPag SET Semana=47 WHERE NoDoc=9111")
        Using f As New FrmAppPagos
            f.Show()
            ' Each row holds a field, a filter text and the document expected. The other document
            ' of the pair, 9111 + 9112 minus the expected one, must be absent. DOLAR is enough to
            ' match DOLAR - USD.
            For Each Filtro In {({"Semana", "47", "9111"}), ({"Tipo Doc.", "MAQUINADOS", "9112"}), ({"Móneda", "DOLAR", "9112"}), ({"Proveedor", "PROV PAGOS 9111", "9111"})}
                Filtrar(f.bsCriterio, f.bsFiltro, Filtro(0), Filtro(1))
                Dim Lista = Docs(f.DGVDatos)
                Assert.True(Lista.Contains(CInt(Filtro(2))), Filtro(0))
                Assert.False(Lista.Contains(9111 + 9112 - CInt(Filtro(2))), Filtro(0))
            Next
            ' The report follows the last filter, by supplier PROV PAGOS 9111, so 9112 is absent
            ' from it.
            Dim Texto = Reporte(Of FrmRepUniVCxP)(f.btnPrint)
            Assert.Contains("PROV PAGOS 9111", Texto)
            Assert.DoesNotContain("PROV PAGOS 9112", Texto)
            f.btnVerTodos.PerformClick()
            Assert.Equal(2, Docs(f.DGVDatos).Where(Function(n) n = 9111 OrElse n = 9112).Count())
            Dim Titulo = ""
            Using d As New Dialogos
                ' The bank catalogue is caught as it opens. Its title and whether BANORTE is
                ' listed are recorded before it is closed.
                d.Al(Of FrmCatUniversalResponsive)(Sub(c)
                                                        Titulo = c.lblTitulo.Text & ": " & c.DGV1.Rows.Cast(Of DataGridViewRow)().Any(Function(r) "BANORTE".Equals(r.Cells("Banco").Value))
                                                        c.Close()
                                                    End Sub)
                f.BtnBancos.PerformClick()
            End Using
            Assert.Equal("Bancos: True", Titulo)
        End Using
        Formas.FrmCatUniversalResponsive = Nothing
    End Sub

    <Fact>
    Public Sub GastosDesdeElMenuPorFechaFiltroYDepartamento()
        ' 9201 was paid yesterday and 9202 forty days ago, so a start date seven days back keeps
        ' only 9201.
        Documento(9201, Hoy, "INSTALACIONES", "PESOS - MXN", 300D, 0D, Hoy.AddDays(-1))
        Documento(9202, Hoy, "INSTALACIONES", "PESOS - MXN", 400D, 0D, Hoy.AddDays(-40))
        Entrar()
        Using d As New Dialogos
            d.Clave("1234")
            Formas.FrmMain.BtnMisc.PerformClick()
            Formas.FrmMain.BtnEgresos.PerformClick()
        End Using
        Dim f = Formas.FrmGastosGral
        Try
            Assert.Contains(9201, Docs(f.DGVDatos))
            Assert.Contains(9202, Docs(f.DGVDatos))
            ' Changing dtpDesde alone reloads the grid.
            f.dtpDesde.Value = Hoy.AddDays(-7)
            Assert.Contains(9201, Docs(f.DGVDatos))
            Assert.DoesNotContain(9202, Docs(f.DGVDatos))
            ' The date range still excludes 9202, so filtering on its number finds nothing.
            Filtrar(f.bsCriterio, f.bsFiltro, "No. Doc.", "9202")
            Assert.Empty(Docs(f.DGVDatos))
            ' BAJIO920 is a part of the BancoIns value BAJIO9201 that Documento sets for paid
            ' documents.
            Filtrar(f.bsCriterio, f.bsFiltro, "Banco Inst.", "BAJIO920")
            Assert.Equal({9201}, Docs(f.DGVDatos))
            Assert.Contains("PROV PAGOS 9201", Reporte(Of FrmRepUniHCxP)(f.btnPrint))
            Dim PorDepto = Reporte(Of FrmRepUniVCxP)(f.BtnGastos)
            Assert.Matches("PRODUCCION +\| 9201 +\| 300", PorDepto)
            Assert.DoesNotContain("9202", PorDepto)
            Clic(f.btnCerrar)
            Esperar(Function() Not CheckForm(f))
        Finally
            Formas.FrmGastosGral = Nothing
            Formas.FrmMain.Hide()
        End Try
    End Sub

    ''' <summary>
    ''' Creates 53 weeks from this week's Monday (the contra-recibos of the other tests, due up to a
    ''' year ahead, find their week in them) and looks up a payment date's week as FrmContraRec does.
    ''' </summary>
    <Fact>
    Public Sub SemanasCreadasDesdeElMenuDanLaSemanaDelPago()
        ' (DayOfWeek + 6) Mod 7 counts the days since Monday. Monday (1) gives 0 and Sunday (0)
        ' gives 6, so on a Wednesday (3) it goes back 2 days.
        Dim Lunes = Hoy.AddDays(-((CInt(Hoy.DayOfWeek) + 6) Mod 7))
        Entrar()
        Formas.FrmMain.BtnCuentasP.PerformClick()
        Formas.FrmMain.BtnSemanas.PerformClick()
        Dim f = Formas.FrmSemanas
        Try
            ' Desde and Hasta set the first week, Monday to Sunday.
            f.Desde.Value = Lunes
            f.Hasta.Value = Lunes.AddDays(6)
            Using d As New Dialogos
                d.Clave("1234")
                f.BtnCrearSem.PerformClick()
                Assert.Empty(d.Mensajes)
            End Using
            Assert.True(f.LblMensaje1.Visible)
            Assert.Equal(53, DCount("*", "Semanas", "1=1"))
            ' The 53rd week ends 52 weeks and 6 days after the first Monday.
            Assert.Equal(Txt(Lunes.AddDays(52 * 7 + 6)), Txt(CDate(DLookup("Hasta", "Semanas", "IdSemana=53"))))
            Using c As New FrmContraRec
                c.FechaProg.Value = Hoy.AddDays(30)
                ' Setting FechaProg makes FrmContraRec fill Semana with whole weeks since the
                ' first Monday plus one. For example, 32 days after that Monday gives 32 \ 7 + 1 =
                ' 5.
                Assert.Equal(CStr((Hoy.AddDays(30) - Lunes).Days \ 7 + 1), c.Semana.Text)
            End Using
            Clic(f.btnCerrar)
            Esperar(Function() Not CheckForm(f))
        Finally
            Formas.FrmSemanas = Nothing
            Formas.FrmMain.Hide()
        End Try
    End Sub

    <Fact>
    Public Sub SemanasConClaveIncorrectaNoSeTocan()
        Dim Antes = DCount("*", "Semanas", "1=1")
        Using f As New FrmSemanas, d As New Dialogos
            f.Show()
            ' A wrong key leaves the screen untouched: no message, the label stays hidden and
            ' Desde stays editable.
            d.Clave("9999")
            f.BtnCrearSem.PerformClick()
            Assert.Empty(d.Mensajes)
            Assert.False(f.LblMensaje1.Visible)
            Assert.True(f.Desde.Enabled)
        End Using
        ' The count is compared with this test's own earlier count rather than a fixed number,
        ' since other tests may already have created weeks.
        Assert.Equal(Antes, DCount("*", "Semanas", "1=1"))
    End Sub

End Class
