''' <summary>
''' SKUs from the main menu: a new SKU is captured, saved, found, printed, mailed and deleted in
''' FrmSKUs, with the key, required fields and status locks they rest on; the history lists,
''' filters, prints and opens them. Closing and reopening an SKU is in HistoricosTests.
''' </summary>
Public Class SKUsTests

    ''' <summary>
    ''' xUnit builds a new instance for each test, so the environment is set up again before every
    ''' test. The tests never log in, so VarEmail is set directly to the address that an admin login
    ''' shows in ShellTests.
    ''' </summary>
    Public Sub New()
        Entorno.Iniciar()
        VarEmail = "admin@lorderel.local"
    End Sub

    ''' <summary>Opens FrmSKUs from the main menu, as the user does.</summary>
    Private Shared Function Abrir() As FrmSKUs
        Formas.FrmMain.Show()
        ' Clicking a section button toggles its panel, as ShellTests shows for PanelCxP. The
        ' Manufactura button is clicked only when its panel is hidden, because a second click
        ' would collapse it. PerformClick does nothing on a button that is not visible, so BtnSKUs
        ' must be showing before it is clicked.
        If Not Formas.FrmMain.PanelMan.Visible Then Formas.FrmMain.BtnManufactura.PerformClick()
        Formas.FrmMain.BtnSKUs.PerformClick()
        ' Only the main menu is hidden. The SKUs form it opened stays up, and the form is taken
        ' from Formas rather than from the menu.
        Formas.FrmMain.Hide()
        Return Formas.FrmSKUs
    End Function

    Private Shared Sub Cerrar(SKU As FrmSKUs)
        Clic(SKU.btnCerrar)
        ' Closing may not finish at once, so the helper waits until CheckForm no longer finds the
        ' form. It then drops the form from Formas so later tests do not reach the closed
        ' instance.
        Esperar(Function() Not CheckForm(SKU))
        Formas.FrmSKUs = Nothing
    End Sub

    ''' <summary>An SKU of the test's own, dated today, with one line described as PARTIDA and its
    ''' NoSKU; it takes the next NoReg, as the program numbers them. Gives its NoReg.</summary>
    Private Shared Function SKUPropio(NoSKU As String, Cliente As String, Optional Estatus As String = "ABIERTO", Optional Utilizado As Integer = 0) As Integer
        ' The next NoReg is the table's current maximum plus one. For example, a maximum of 41
        ' gives 42, and that number is then used to find the row's Id for the detail line.
        Dim NoReg = CInt(DMax("NoReg", "SKUMaster")) + 1
        ' The master row gets a budget of 500. Disponible is computed here as 500 minus Utilizado,
        ' so Utilizado:=100 stores 400. Subtotal and Total are both 1000, PrcIns is 100 and
        ' Consecutivo is 2000.
        QryInsUpDel("INSERT INTO SKUMaster (NoReg, Capturo, Cliente, Responsable, Proyecto, NoCotizacion, NoOrdenC, TipoSKU, MonedaSKU, NoSKU, Aplicacion, Presupuesto, Utilizado, Disponible, EstatusSKU, MonedaOC, Subtotal, Total, PrcIns, Requisitor, Consecutivo) " &
                    "VALUES (" & NoReg & ", 'admin', '" & Cliente & "', 'RESP', 'PROYECTO', '1', 'OC-1', 'INSTALACIONES', 'PESOS - MXN', '" & NoSKU & "', 'MEXICO', 500, " & Utilizado & ", " & 500 - Utilizado & ", '" & Estatus & "', 'PESOS - MXN', 1000, 1000, 100, 'REQ', 2000)")
        ' The master row must already exist, because its Id is looked up by NoReg to fill IdSKU.
        ' The single detail line is numbered 1 and described as PARTIDA plus the NoSKU, which is
        ' the text the tests later look for in the grid and in reports.
        QryInsUpDel("INSERT INTO SKUDetalle (IdSKU, NoRegSKU, Linea, Codigo, Descripcion, Udm, Cantidad, Precio, Importe) VALUES (" & DLookup("Id", "SKUMaster", "NoReg=" & NoReg) & ", " & NoReg & ", 1, 'C-1', 'PARTIDA " & NoSKU & "', 'PZA', 1, 1000, 1000)")
        Return NoReg
    End Function

    <Fact>
    Public Sub SKUBuscadoSeImprimeYSeEnviaPorCorreo()
        Dim NoReg = SKUPropio("INS-97410", "CLIENTE SKU 7410")
        Dim SKU = Abrir()
        Dim Reporte As String = Nothing
        Using d As New Dialogos
            ' Key 1234 lets the search load the SKU. SoloSeEliminaElSKUAbiertoYSinCompras shows
            ' that key 9999 is refused with a message.
            d.Clave("1234")
            SKU.CboBusSKU.SelectedValue = "INS-97410"
            ' Setting SelectedValue in code does not raise SelectionChangeCommitted, which only
            ' fires on a user's choice. The handler is therefore raised by hand to load the SKU.
            Evento(SKU.CboBusSKU, "OnSelectionChangeCommitted", EventArgs.Empty)
            ' For an open SKU the status button reads "Cerrar SKU". For a closed one it reads
            ' "Abrir SKU", as the deletion test asserts.
            Assert.Equal({CStr(NoReg), "CLIENTE SKU 7410", "ABIERTO", "Cerrar SKU"}, {SKU.NoReg.Text, SKU.Cliente.Text, SKU.EstatusSKU.Text, SKU.btnCerrarSKU.Text})
            Assert.Equal("PARTIDA INS-97410", SKU.DGVArticulos.Rows(0).Cells("Descripcion").Value)
            ' The handler runs when the report form appears. It takes the text of the first
            ' control inside RPVDatos as the report's content, then closes the form so the test
            ' can go on.
            d.Al(Of frmRepUniVMan)(Sub(f)
                                      Reporte = f.Controls("RPVDatos").Controls(0).Text
                                      f.Close()
                                  End Sub)
            SKU.btnImprimir.PerformClick()
            Assert.Contains("PARTIDA INS-97410", Reporte)
            ' When the mail form appears, Enviar is clicked. No message is raised on either path,
            ' so printing and sending both ran without an error dialog.
            d.Al(Of frmMail)(Sub(f) f.btnEnviar.PerformClick())
            SKU.btnMail.PerformClick()
            Assert.Empty(d.Mensajes)
        End Using
        ' The mail arrives later, so the test waits until it names the attachment
        ' SKU-INS-97410.pdf. The attachment is named SKU- plus the NoSKU plus .pdf.
        Esperar(Function() Entorno.CorreoRecibido().Contains("SKU-INS-97410.pdf"))
        Assert.Contains("instalaciones@lorderel.local", Entorno.CorreoRecibido())
        Formas.frmMail = Nothing
        Cerrar(SKU)
    End Sub

    <Fact>
    Public Sub NuevoSKUSeCapturaYSeGraba()
        ' The client and a quote on its name are what validating Cliente draws on. They fill
        ' NoCotizacion with the single value 7401 and build the address from the street, number
        ' and colony.
        QryInsUpDel("INSERT INTO Clientes (RazonSoc, Calle, Numero, Colonia, Ciudad, CodPos, Estado, Telefono1) VALUES ('CLIENTE SKU 7400', 'CALLE 4', '74', 'NORTE', 'SALTILLO', '25000', 'COAHUILA', '844 000 7400')")
        QryInsUpDel("INSERT INTO CotizacionMaster (NoCot, Cliente) VALUES (7401, 'CLIENTE SKU 7400')")
        Dim IdCliente = DLookup("Id", "Clientes", "RazonSoc='CLIENTE SKU 7400'")
        Dim SKU = Abrir()
        Using d As New Dialogos
            d.Clave("1234")
            SKU.btnNuevo.PerformClick()
            ' btnNuevo already writes a master row. The NoReg it shows is the table's new maximum,
            ' and the form's Id finds that same row. This is the row that Cancelar deletes in
            ' NuevoSKUPideClaveClienteCamposYPartidas.
            Assert.Equal(CStr(DMax("NoReg", "SKUMaster")), SKU.NoReg.Text)
            Assert.Equal(SKU.NoReg.Text, DLookup("NoReg", "SKUMaster", "Id=" & SKU.Id.Text))
            SKU.Cliente.Text = "CLIENTE SKU 7400"
            Evento(SKU.Cliente, "OnValidated", EventArgs.Empty)
            Assert.Equal({"7401"}, SKU.NoCotizacion.Items.Cast(Of String)())
            Assert.StartsWith("CALLE 4 74 COL. NORTE", SKU.Direccion.Text)
            SKU.NoCotizacion.Text = "7401"
            SKU.Responsable.Text = "RESP 7400" : SKU.Proyecto.Text = "PROYECTO 7400" : SKU.NoOrdenC.Text = "OC-7400" : SKU.Requisitor.Text = "REQ 7400"
            SKU.TipoSKU.Text = "INSTALACIONES"
            Evento(SKU.TipoSKU, "OnValidated", EventArgs.Empty)
            ' Validating TipoSKU builds the NoSKU from a type prefix, the client's Id and 2000,
            ' the same 2000 later saved as Consecutivo. A client Id of 15 gives INS-152000.
            ' INSTALACIONES fixes the percentages at 100 and 0.
            Assert.Equal({"INS-" & IdCliente & "2000", "100", "0"}, {SKU.NoSKU.Text, SKU.PrcIns.Text, SKU.PrcMaq.Text})
            SKU.MonedaSKU.Text = "PESOS - MXN" : SKU.Aplicacion.Text = "MEXICO" : SKU.MonedaOC.Text = "PESOS - MXN"
            ' A left mouse-down on FechaEnt fills the delivery date, which saving requires. The
            ' next test shows the "Fecha de Entrega es obligatorio" message when it is missing.
            Evento(SKU.FechaEnt, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
            ' For each line, Codigo and then Precio are validated before the line is added.
            For Each Linea In {({"A-1", "MATERIAL 7400", "PZA", "2", "1500"}), ({"B-2", "SERVICIO 7400", "SERV", "1", "999"})}
                SKU.Codigo.Text = Linea(0)
                Evento(SKU.Codigo, "OnValidated", EventArgs.Empty)
                SKU.Descripcion.Text = Linea(1) : SKU.Udm.Text = Linea(2) : SKU.Cantidad.Text = Linea(3) : SKU.Precio.Text = Linea(4)
                Evento(SKU.Precio, "OnValidated", EventArgs.Empty)
                SKU.btnAddReg.PerformClick()
            Next
            Assert.Equal(2, SKU.DGVArticulos.Rows.Count)
            ' The two lines come to 2 × 1500 + 1 × 999 = 3999.
            Assert.Equal(CDec(3999).ToString("C2"), SKU.SubTotal.Text)
            ' The second line is edited (double-click loads it), the first deleted.
            SKU.DGVArticulos.CurrentCell = SKU.DGVArticulos.Rows(1).Cells("Codigo")
            ' The double-click is raised as column 4 of the current row. It loads that row into
            ' the editor fields, so the next btnAddReg or btnDelReg acts on it.
            Evento(SKU.DGVArticulos, "OnCellContentDoubleClick", New DataGridViewCellEventArgs(4, 1))
            SKU.Descripcion.Text = "SERVICIO 7400 EDITADO"
            Evento(SKU.Descripcion, "OnValidated", EventArgs.Empty)
            SKU.Cantidad.Text = "3"
            Evento(SKU.Cantidad, "OnValidated", EventArgs.Empty)
            SKU.btnAddReg.PerformClick()
            SKU.DGVArticulos.CurrentCell = SKU.DGVArticulos.Rows(0).Cells("Codigo")
            Evento(SKU.DGVArticulos, "OnCellContentDoubleClick", New DataGridViewCellEventArgs(4, 0))
            ' Yes answers the "Seguro(a) de eliminar la partida actual?" confirmation that
            ' btnDelReg raises.
            d.Respuesta = DialogResult.Yes
            SKU.btnDelReg.PerformClick()
            Dim Fila = SKU.DGVArticulos.Rows.Cast(Of DataGridViewRow)().Single()
            ' After the first line is deleted, the remaining one is renumbered to Linea 1.
            ' Cantidad goes through CDbl so that 3 compares as "3" whatever decimal form the cell
            ' holds.
            Assert.Equal({"1", "SERVICIO 7400 EDITADO", "3"}, {CStr(Fila.Cells("Linea").Value), CStr(Fila.Cells("Descripcion").Value), CStr(CDbl(Fila.Cells("Cantidad").Value))})
            SKU.btnIva16.PerformClick()
            ' The edited line gives 3 × 999 = 2997. IVA at 16% is 479.52, and the total is
            ' 3476.52.
            Assert.Equal({CDec(2997).ToString("C2"), CDec(479.52).ToString("C2"), CDec(3476.52).ToString("C2")}, {SKU.SubTotal.Text, SKU.Iva.Text, SKU.Total.Text})
            ' The budget asserted, 1738.26, is half of the 3476.52 total. Nothing is used yet, so
            ' Disponible equals the budget.
            Assert.Equal({CDec(1738.26).ToString("C2"), CDec(0).ToString("C2"), CDec(1738.26).ToString("C2")}, {SKU.Presupuesto.Text, SKU.Utilizado.Text, SKU.Disponible.Text})
            SKU.btnGrabar.PerformClick()
            Assert.Equal("Atención! SKU registrado con éxito.", d.Mensajes.Last())
            ' Apart from line prompts and confirmations, the only message allowed is the final
            ' save notice. Any other message is a validation failure.
            Assert.Empty(d.Mensajes.Where(Function(m) Not m.StartsWith("Atención! Partida") AndAlso Not m.StartsWith("Seguro") AndAlso Not m.StartsWith("Atención! SKU")))
        End Using
        Dim Grabado = QryConsulta("SELECT * FROM SKUMaster WHERE Id=" & SKU.Id.Text).Tables(0).Rows(0)
        Assert.Equal({"CLIENTE SKU 7400", "INS-" & IdCliente & "2000", "ABIERTO", "7401", "3476.52", "1738.26", "0.16", "2000", "admin"},
                     {Grabado("Cliente"), Grabado("NoSKU"), Grabado("EstatusSKU"), Grabado("NoCotizacion"), CStr(CDec(Grabado("Total"))), CStr(CDec(Grabado("Presupuesto"))), CStr(CDec(Grabado("PrcIva"))), CStr(Grabado("Consecutivo")), Grabado("Capturo")})
        ' Only one detail row is stored, so the deleted line never reaches the database.
        Assert.Equal(1, DCount("*", "SKUDetalle", "IdSKU=" & SKU.Id.Text))
        Assert.False(SKU.save)
        Cerrar(SKU)
    End Sub

    <Fact>
    Public Sub NuevoSKUPideClaveClienteCamposYPartidas()
        QryInsUpDel("INSERT INTO Clientes (RazonSoc) VALUES ('CLIENTE SKU 7430')")
        Dim SKU = Abrir()
        Using d As New Dialogos
            ' The maximum NoReg is taken before the refused attempt. This proves that a wrong key
            ' creates no master row.
            Dim Antes = DMax("NoReg", "SKUMaster")
            d.Clave("9999")
            SKU.btnNuevo.PerformClick()
            Assert.Equal({"Contraseña incorrecta o usuario no autorizado"}, d.Mensajes)
            Assert.Equal(Antes, DMax("NoReg", "SKUMaster"))
            d.Mensajes.Clear()
            d.Clave("1234")
            SKU.btnNuevo.PerformClick()
            SKU.TipoSKU.Text = "GENERAL"
            Evento(SKU.TipoSKU, "OnValidated", EventArgs.Empty)
            ' Choosing a type before a client warns the user and clears TipoSKU, so no NoSKU is
            ' built.
            Assert.Equal({"Atención!, primero seleccione un Cliente.", ""}, {d.Mensajes.Last(), SKU.TipoSKU.Text})
            SKU.Cliente.Text = "CLIENTE SKU 7430"
            SKU.TipoSKU.Text = "GENERAL"
            Evento(SKU.TipoSKU, "OnValidated", EventArgs.Empty)
            Assert.Equal("GEN-" & DLookup("Id", "Clientes", "RazonSoc='CLIENTE SKU 7430'") & "2000", SKU.NoSKU.Text)
            ' Unlike INSTALACIONES, GENERAL leaves both percentages editable. Leaving PrcIns at
            ' zero then raises the warning.
            Assert.True(SKU.PrcIns.Enabled AndAlso SKU.PrcMaq.Enabled)
            Evento(SKU.PrcIns, "OnLeave", EventArgs.Empty)
            Assert.Equal("Atención!, El % de Instalaciones debe ser mayor que cero.", d.Mensajes.Last())
            SKU.PrcIns.Text = "60" : SKU.PrcMaq.Text = "40"
            ' Saving checks the delivery date before it checks for lines, so the date message
            ' comes first.
            SKU.btnGrabar.PerformClick()
            Assert.Equal("Atención! El campo Fecha de Entrega es obligatorio.", d.Mensajes.Last())
            Evento(SKU.FechaEnt, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
            SKU.Responsable.Text = "R" : SKU.Proyecto.Text = "P" : SKU.NoCotizacion.Text = "1" : SKU.NoOrdenC.Text = "OC" : SKU.Requisitor.Text = "Q"
            SKU.MonedaSKU.Text = "PESOS - MXN" : SKU.Aplicacion.Text = "USA" : SKU.MonedaOC.Text = "PESOS - MXN"
            SKU.btnIva0.PerformClick()
            SKU.btnGrabar.PerformClick()
            Assert.Equal("Atención! Capture Partidas para este SKU, imposible Guardar.", d.Mensajes.Last())
            SKU.Codigo.Text = "G-1" : SKU.Descripcion.Text = "GENERAL 7430" : SKU.Udm.Text = "PZA" : SKU.Cantidad.Text = "4"
            SKU.btnAddReg.PerformClick()
            ' Without Precio the line is refused. The test then validates Precio and Codigo before
            ' adding it again.
            Assert.Equal("Atención! El campo Precio es obligatorio.", d.Mensajes.Last())
            SKU.Precio.Text = "250"
            Evento(SKU.Precio, "OnValidated", EventArgs.Empty)
            Evento(SKU.Codigo, "OnValidated", EventArgs.Empty)
            SKU.btnAddReg.PerformClick()
            ' GENERAL takes the whole total as budget.
            Assert.Equal({CDec(1000).ToString("C2"), CDec(1000).ToString("C2")}, {SKU.Presupuesto.Text, SKU.Disponible.Text})
            ' Closing is refused while the new SKU is unsaved, and the form stays visible.
            Clic(SKU.btnCerrar)
            Assert.Equal("Atención! Hay una Orden de Compra en proceso, Guarda o Cancela para continuar.", d.Mensajes.Last())
            Assert.True(SKU.Visible)
            d.Respuesta = DialogResult.Yes
            ' Cancelar with Yes deletes the row that btnNuevo inserted. No SKUMaster row remains
            ' for the client.
            SKU.btnCancelar.PerformClick()
            Assert.Equal("Atención! SKU eliminado con éxito.", d.Mensajes.Last())
        End Using
        Assert.Equal(0, DCount("*", "SKUMaster", "Cliente='CLIENTE SKU 7430'"))
        Cerrar(SKU)
    End Sub

    <Fact>
    Public Sub SoloSeEliminaElSKUAbiertoYSinCompras()
        ' Three SKUs are created: one closed, one with 100 already used (Disponible 400) and one
        ' open and unused. Only the last may be deleted.
        SKUPropio("INS-97440", "CLIENTE SKU 7440", "CERRADO")
        SKUPropio("INS-97441", "CLIENTE SKU 7441", Utilizado:=100)
        Dim NoReg = SKUPropio("INS-97442", "CLIENTE SKU 7442")
        Dim SKU = Abrir()
        Using d As New Dialogos
            d.Clave("9999")
            SKU.CboBusSKU.SelectedValue = "INS-97440"
            Evento(SKU.CboBusSKU, "OnSelectionChangeCommitted", EventArgs.Empty)
            Assert.Equal({"Contraseña incorrecta o usuario no autorizado"}, d.Mensajes)
            ' With a refused key nothing is loaded, so NoSKU stays empty.
            Assert.Equal("", SKU.NoSKU.Text)
            d.Clave("1234")
            ' SelectedValue is still INS-97440, so the same event is raised again, now with the
            ' accepted key.
            Evento(SKU.CboBusSKU, "OnSelectionChangeCommitted", EventArgs.Empty)
            ' A closed SKU can only be printed and reopened.
            Assert.Equal({"CERRADO", "Abrir SKU"}, {SKU.EstatusSKU.Text, SKU.btnCerrarSKU.Text})
            Assert.Equal({False, False, False, False, False, False, True, True},
                         {SKU.btnGrabar.Enabled, SKU.btnAddReg.Enabled, SKU.btnDelReg.Enabled, SKU.btnCancelar.Enabled, SKU.btnMail.Enabled, SKU.Cliente.Enabled, SKU.btnImprimir.Enabled, SKU.btnCerrarSKU.Enabled})
            SKU.CboBusSKU.SelectedValue = "INS-97441"
            Evento(SKU.CboBusSKU, "OnSelectionChangeCommitted", EventArgs.Empty)
            ' A Utilizado above zero blocks deletion.
            SKU.btnCancelar.PerformClick()
            Assert.Equal("Atención! Este SKU no puede ser Eliminado, ya tiene movimientos de Compras.", d.Mensajes.Last())
            ' A line edit left unfinished here does not carry over: the next SKU gets a new line.
            Evento(SKU.DGVArticulos, "OnCellContentDoubleClick", New DataGridViewCellEventArgs(4, 0))
            SKU.CboBusSKU.SelectedValue = "INS-97442"
            Evento(SKU.CboBusSKU, "OnSelectionChangeCommitted", EventArgs.Empty)
            SKU.Codigo.Text = "N-2"
            Evento(SKU.Codigo, "OnValidated", EventArgs.Empty)
            SKU.Descripcion.Text = "NUEVA 7442" : SKU.Cantidad.Text = "1" : SKU.Precio.Text = "10"
            Evento(SKU.Precio, "OnValidated", EventArgs.Empty)
            SKU.btnAddReg.PerformClick()
            Assert.Equal(2, DCount("*", "SKUDetalle", "NoRegSKU=" & NoReg))
            d.Respuesta = DialogResult.Yes
            SKU.btnCancelar.PerformClick()
            Assert.Equal("Atención! SKU eliminado con éxito.", d.Mensajes.Last())
        End Using
        ' Deletion removes both master and detail rows. It leaves exactly one Bitacora entry
        ' naming the NoSKU.
        Assert.Equal({0, 0, 1}, {DCount("*", "SKUMaster", "NoSKU='INS-97442'"), DCount("*", "SKUDetalle", "NoRegSKU=" & NoReg), DCount("*", "Bitacora", "Detalle LIKE '%INS-97442%'")})
        Assert.Equal(1, DCount("*", "SKUMaster", "NoSKU='INS-97441'"))
        Cerrar(SKU)
    End Sub

    <Fact>
    Public Sub BorrarLaUltimaPartidaDejaLaListaUsable()
        Dim NoReg = SKUPropio("INS-97460", "CLIENTE SKU 7460")
        For Linea = 2 To 3
            QryInsUpDel("INSERT INTO SKUDetalle (IdSKU, NoRegSKU, Linea, Codigo, Descripcion, Udm, Cantidad, Precio, Importe) VALUES (" & DLookup("Id", "SKUMaster", "NoReg=" & NoReg) & ", " & NoReg & ", " & Linea & ", 'C-" & Linea & "', 'PARTIDA " & Linea & "', 'PZA', 1, 10, 10)")
        Next
        Dim SKU = Abrir()
        Using d As New Dialogos
            d.Clave("1234")
            SKU.CboBusSKU.SelectedValue = "INS-97460"
            Evento(SKU.CboBusSKU, "OnSelectionChangeCommitted", EventArgs.Empty)
            d.Respuesta = DialogResult.Yes
            ' The user double-clicks the last line and deletes it, twice; then the one left.
            For Each Fila In {2, 1, 0}
                ' Each row is first selected by a double-click and then loaded with the column-4
                ' event. Rows 2 and 1 are deleted from the end. Row 0 is only loaded.
                DobleClic(SKU.DGVArticulos.Rows(Fila).Cells("Codigo"))
                Evento(SKU.DGVArticulos, "OnCellContentDoubleClick", New DataGridViewCellEventArgs(4, Fila))
                If Fila > 0 Then SKU.btnDelReg.PerformClick()
            Next
            ' Across the deletions only the confirmation and the success notice appear, with no
            ' error.
            Assert.Equal({"Seguro(a) de eliminar la partida actual?", "Atención! Partida eliminada exitosamente."}, d.Mensajes.Distinct())
            ' The remaining row still loads into the editor fields with Linea 1 and its
            ' description.
            Assert.Equal({"1", "PARTIDA INS-97460"}, {SKU.Linea.Text, SKU.Descripcion.Text})
            ' Column 0 stays hidden after the deletions, so the grid keeps its layout.
            Assert.False(SKU.DGVArticulos.Columns(0).Visible)
        End Using
        Cerrar(SKU)
    End Sub

    <Fact>
    Public Sub HistorialFiltraImprimeYAbreElSKU()
        SKUPropio("INS-97450", "CLIENTE SKU 7450")
        SKUPropio("INS-97451", "CLIENTE SKU 7451")
        Dim SKU = Abrir()
        SKU.btnHistorial.PerformClick()
        Dim Histo = Formas.FrmSKUsHisto
        ' The grid is read again at each call, so every assert sees the rows after the latest
        ' filter.
        Dim SKUs = Function() Histo.DGVDatos.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells("NoSKU").Value)).ToList()
        Assert.Contains("INS-97450", SKUs())
        Assert.Contains("INS-97451", SKUs())
        Dim Reporte As String = Nothing
        Using d As New Dialogos
            Histo.bsCriterio.ComboBox.SelectedValue = "Cliente"
            ' The Cliente filter matches "SKU 7450" inside "CLIENTE SKU 7450" but not "CLIENTE SKU
            ' 7451". Pressing Enter in the filter box applies it.
            Histo.bsFiltro.Text = "SKU 7450"
            Evento(Histo.bsFiltro.TextBox, "OnKeyDown", New KeyEventArgs(Keys.Enter))
            Assert.Equal({"INS-97450"}, SKUs())
            d.Al(Of frmRepUniHMan)(Sub(f)
                                      Reporte = f.Controls("RPVDatos").Controls(0).Text
                                      f.Close()
                                  End Sub)
            ' The report carries only the filtered rows, so INS-97451 must be absent.
            Histo.btnPrint.PerformClick()
            Assert.Contains("INS-97450", Reporte)
            Assert.DoesNotContain("INS-97451", Reporte)
            d.Clave("1234")
            ' The first filtered row, INS-97450, is made current, and btnEditar opens it under key
            ' 1234.
            Histo.DGVDatos.CurrentCell = Histo.DGVDatos.Rows(0).Cells("NoSKU")
            Histo.btnEditar.PerformClick()
            Assert.Empty(d.Mensajes)
            Histo.bsFiltro.Text = "NADIE"
            Evento(Histo.bsFiltro.TextBox, "OnKeyDown", New KeyEventArgs(Keys.Enter))
            Assert.Empty(SKUs())
            ' With an empty grid, btnEditar raises no message.
            Histo.btnEditar.PerformClick()
            Assert.Empty(d.Mensajes)
        End Using
        ' Editing from the history opens a new FrmSKUs, so the test waits for an open form that is
        ' not the one Abrir returned.
        Esperar(Function() CheckForm(Formas.FrmSKUs) AndAlso Formas.FrmSKUs IsNot SKU)
        Assert.Equal({"INS-97450", "ABIERTO"}, {Formas.FrmSKUs.NoSKU.Text, Formas.FrmSKUs.EstatusSKU.Text})
        Assert.Equal("PARTIDA INS-97450", Formas.FrmSKUs.DGVArticulos.Rows(0).Cells("Descripcion").Value)
        Histo.btnVerTodos.PerformClick()
        Assert.Contains("INS-97451", SKUs())
        Clic(Histo.btnCerrar)
        Formas.FrmSKUsHisto = Nothing
        ' Formas.FrmSKUs is now the form the history opened, and that is the one closed here.
        Cerrar(Formas.FrmSKUs)
    End Sub

End Class
