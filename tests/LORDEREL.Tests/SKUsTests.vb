Imports System.Reflection

''' <summary>
''' SKUs from the main menu: a new SKU is captured, saved, found, printed, mailed and deleted in
''' FrmSKUs; the history lists, filters, prints and opens them.
''' </summary>
Public Class SKUsTests

    Public Sub New()
        Entorno.Iniciar()
        VarEmail = "admin@lorderel.local"
    End Sub

    ''' <summary>Raises a control's protected On... event as the user's action does.</summary>
    Private Shared Sub Evento(Control As Control, Nombre As String, Args As EventArgs)
        Control.GetType().GetMethod(Nombre, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, {Args.GetType()}, Nothing).Invoke(Control, {Args})
    End Sub

    ''' <summary>Opens FrmSKUs from the main menu, as the user does.</summary>
    Private Shared Function Abrir() As FrmSKUs
        Formas.FrmMain.Show()
        Formas.FrmMain.BtnManufactura.PerformClick()
        Formas.FrmMain.BtnSKUs.PerformClick()
        Formas.FrmMain.Hide()
        Return Formas.FrmSKUs
    End Function

    <Fact>
    Public Sub NuevoSKUSeCapturaYSeGraba()
        QryInsUpDel("INSERT INTO Clientes (RazonSoc, Calle, Numero, Colonia, Ciudad, CodPos, Estado, Telefono1) VALUES ('CLIENTE SKU 7400', 'CALLE 4', '74', 'NORTE', 'SALTILLO', '25000', 'COAHUILA', '844 000 7400')")
        QryInsUpDel("INSERT INTO CotizacionMaster (NoCot, Cliente) VALUES (7401, 'CLIENTE SKU 7400')")
        Dim IdCliente = DLookup("Id", "Clientes", "RazonSoc='CLIENTE SKU 7400'")
        Dim SKU = Abrir()
        Using d As New Dialogos
            d.Clave("1234")
            SKU.btnNuevo.PerformClick()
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
            Assert.Equal({"INS-" & IdCliente & "2000", "100", "0"}, {SKU.NoSKU.Text, SKU.PrcIns.Text, SKU.PrcMaq.Text})
            SKU.MonedaSKU.Text = "PESOS - MXN" : SKU.Aplicacion.Text = "MEXICO" : SKU.MonedaOC.Text = "PESOS - MXN"
            Evento(SKU.FechaEnt, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
            For Each Linea In {({"A-1", "MATERIAL 7400", "PZA", "2", "1500"}), ({"B-2", "SERVICIO 7400", "SERV", "1", "999"})}
                SKU.Codigo.Text = Linea(0)
                Evento(SKU.Codigo, "OnValidated", EventArgs.Empty)
                SKU.Descripcion.Text = Linea(1) : SKU.Udm.Text = Linea(2) : SKU.Cantidad.Text = Linea(3) : SKU.Precio.Text = Linea(4)
                Evento(SKU.Precio, "OnValidated", EventArgs.Empty)
                SKU.btnAddReg.PerformClick()
            Next
            Assert.Equal(2, SKU.DGVArticulos.Rows.Count)
            Assert.Equal(CDec(3999).ToString("C2"), SKU.SubTotal.Text)
            ' The second line is edited (double-click loads it), the first deleted.
            SKU.DGVArticulos.CurrentCell = SKU.DGVArticulos.Rows(1).Cells("Codigo")
            Evento(SKU.DGVArticulos, "OnCellContentDoubleClick", New DataGridViewCellEventArgs(4, 1))
            SKU.Cantidad.Text = "3"
            Evento(SKU.Cantidad, "OnValidated", EventArgs.Empty)
            SKU.btnAddReg.PerformClick()
            SKU.DGVArticulos.CurrentCell = SKU.DGVArticulos.Rows(0).Cells("Codigo")
            Evento(SKU.DGVArticulos, "OnCellContentDoubleClick", New DataGridViewCellEventArgs(4, 0))
            d.Respuesta = DialogResult.Yes
            SKU.btnDelReg.PerformClick()
            Dim Fila = SKU.DGVArticulos.Rows.Cast(Of DataGridViewRow)().Single()
            Assert.Equal({"1", "B-2", "3"}, {CStr(Fila.Cells("Linea").Value), CStr(Fila.Cells("Codigo").Value), CStr(CDbl(Fila.Cells("Cantidad").Value))})
            SKU.btnIva16.PerformClick()
            Assert.Equal({CDec(2997).ToString("C2"), CDec(479.52).ToString("C2"), CDec(3476.52).ToString("C2")}, {SKU.SubTotal.Text, SKU.Iva.Text, SKU.Total.Text})
            Assert.Equal({CDec(1738.26).ToString("C2"), CDec(0).ToString("C2"), CDec(1738.26).ToString("C2")}, {SKU.Presupuesto.Text, SKU.Utilizado.Text, SKU.Disponible.Text})
            SKU.btnGrabar.PerformClick()
            Assert.Equal("Atención! SKU registrado con éxito.", d.Mensajes.Last())
            Assert.Empty(d.Mensajes.Where(Function(m) Not m.StartsWith("Atención! Partida") AndAlso Not m.StartsWith("Seguro") AndAlso Not m.StartsWith("Atención! SKU")))
        End Using
        Dim Grabado = QryConsulta("SELECT * FROM SKUMaster WHERE Id=" & SKU.Id.Text).Tables(0).Rows(0)
        Assert.Equal({"CLIENTE SKU 7400", "INS-" & IdCliente & "2000", "ABIERTO", "7401", "3476.52", "1738.26", "0.16", "2000", "admin"},
                     {Grabado("Cliente"), Grabado("NoSKU"), Grabado("EstatusSKU"), Grabado("NoCotizacion"), CStr(CDec(Grabado("Total"))), CStr(CDec(Grabado("Presupuesto"))), CStr(CDec(Grabado("PrcIva"))), CStr(Grabado("Consecutivo")), Grabado("Capturo")})
        Assert.Equal(1, DCount("*", "SKUDetalle", "IdSKU=" & SKU.Id.Text))
        Assert.False(SKU.save)
    End Sub

End Class
