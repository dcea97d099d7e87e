Imports System.IO
Imports System.Reflection

''' <summary>
''' Purchase orders as the buyer works them, from the main menu into frmPedidos: a new order with
''' the supplier's and the ship-to addresses, an authorised requisition pulled in, saved, found
''' again, printed, mailed to the supplier and announced to the requesters, deleted.
''' </summary>
Public Class PedidosTests

    Private Const Prov As String = "ACEROS PEDIDOS 7400 SA DE CV"

    Public Sub New()
        Entorno.Iniciar()
        VarEmail = "admin@lorderel.local"
        If DCount("*", "Proveedores", "RazonSoc='" & Prov & "'") = 0 Then
            QryInsUpDel("INSERT INTO Proveedores (RazonSoc, Calle, Numero, Colonia, Estado, CodPos, TelUno, email1, email2, Plazo) VALUES ('" & Prov & "', 'CALLE ACERO', '74', 'FUNDIDORA', 'COAHUILA', '25000', '555 074 0074', 'ventas.aceros@lorderel.local', 'cobros.aceros@lorderel.local', 30)")
        End If
    End Sub

    ''' <summary>An authorised requisition of the supplier with one line, requested by ANA LOPEZ.</summary>
    Private Shared Sub Requisicion(NoReq As Integer)
        QryInsUpDel("INSERT INTO Req (NoReq, Capturo, Estatus, Proveedor, Solicitante, Depto, NoSKU, Cliente, Moneda, SubTotal, PrcIVA, Iva, Total, Ordenada) VALUES (" & NoReq & ", 'admin', 'AUTORIZADA', '" & Prov & "', 'ANA LOPEZ', 'PRODUCCION', 'INS-12000', 'CLIENTE DEMO SA DE CV', 'PESOS - MXN', 1000, 0.16, 160, 1160, 0)")
        QryInsUpDel("INSERT INTO ReqDet (IdReq, NoReq, Linea, Codigo, Descripcion, UDM, Cantidad, Precio, Importe) VALUES (0, " & NoReq & ", 1, 'VAR-" & NoReq & "', 'VARILLA " & NoReq & "', 'PZA', 4, 250, 1000)")
    End Sub

    ''' <summary>The user's pick in a combo's list.</summary>
    Private Shared Sub Elegir(Combo As ComboBox, Texto As String)
        Combo.SelectedIndex = Combo.FindStringExact(Texto)
        GetType(ComboBox).GetMethod("OnSelectionChangeCommitted", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Combo, {EventArgs.Empty})
    End Sub

    ''' <summary>Compras > Orden de Compra in the main menu.</summary>
    Private Shared Function Abrir() As frmPedidos
        Formas.FrmMain.Show()
        Formas.FrmMain.BtnCompras.PerformClick()
        Formas.FrmMain.BtnOCProv.PerformClick()
        Return Formas.frmPedidos
    End Function

    ''' <summary>A new order (key 1234) for the supplier, shipped to Comprador, with requisition NoReq pulled in.</summary>
    Private Shared Function Nueva(d As Dialogos, NoReq As Integer, Optional Comprador As String = "COMPRAS MEXICO") As frmPedidos
        Dim f = Abrir()
        d.Clave("1234")
        f.btnNuevo.PerformClick()
        Elegir(f.Proveedor, Prov)
        Elegir(f.EnviarA, Comprador)
        Elegir(f.MetodoEnv, "PAQUETERIA")
        f.Atencion.Text = "VENTAS"
        d.Al(Of FrmReqsAutorizadas)(Sub(r)
                                        r.DGVDatos.CurrentCell = r.DGVDatos.Rows.Cast(Of DataGridViewRow)().First(Function(x) CInt(x.Cells("NoReq").Value) = NoReq).Cells("NoReq")
                                        r.btnAceptar.PerformClick()
                                    End Sub)
        f.btnReqs.PerformClick()
        Return f
    End Function

    <Fact>
    Public Sub OrdenNuevaSeGuardaYMarcaLaRequisicion()
        Requisicion(7401)
        Using d As New Dialogos
            Dim f = Nueva(d, 7401)
            Assert.Equal("CALLE ACERO 74 COL. FUNDIDORA" & vbCrLf & "COAHUILA,  CP 25000" & vbCrLf & "555 074 0074", f.Direccion.Text)
            Assert.Contains("FENLEVEX - MEXICO", f.DireccionEnv.Text)
            Assert.Equal({"7401", "INS-12000", "PESOS - MXN", "0.16", CDbl(1160).ToString("C2")}, {f.NoReq.Text, f.NoSKU.Text, f.Moneda.Text, f.PrcIva.Text, f.Total.Text})
            f.btnGrabar.PerformClick()
            Assert.Equal({"Atención! Registro guardado exitosamente."}, d.Mensajes)
            Assert.Equal({"ABIERTA", f.NoPedido.Text, "True"}, {DLookup("EstatusOC", "Req", "NoReq=7401"), DLookup("NoOC", "Req", "NoReq=7401"), DLookup("Ordenada", "Req", "NoReq=7401")})
        End Using
        Formas.frmPedidos = Nothing
    End Sub

End Class
