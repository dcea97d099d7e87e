Imports System.Reflection

''' <summary>
''' Requisitions (FrmRequisicion) as the user works them: capture and save, load, print, duplicate
''' and delete, the purchasing-admin and authorisation keys with their mails, and the rules they
''' rest on (required fields, wrong key, SKU budget exceeded, status locks).
''' </summary>
Public Class RequisicionesTests

    Private Const Prov = "SUMINISTROS INDUSTRIALES DEMO SA DE CV"

    Public Sub New()
        Entorno.Iniciar()
        IO.File.WriteAllLines(Tasas, {Date.Today.AddDays(-1).ToString("yyyy-MM-dd") & ";18.2500"})
    End Sub

    ''' <summary>Picks the item as the user does (the combo's SelectionChangeCommitted).</summary>
    Private Shared Sub Elegir(Combo As ComboBox, Texto As String)
        Combo.SelectedIndex = Combo.FindStringExact(Texto)
        GetType(ComboBox).GetMethod("OnSelectionChangeCommitted", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Combo, {EventArgs.Empty})
    End Sub

    Private Shared Sub Enter(Control As Control)
        GetType(Control).GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Control, {New KeyEventArgs(Keys.Enter)})
    End Sub

    ''' <summary>An open SKU of the test's own with the given budget, in pesos.</summary>
    Private Shared Sub NuevoSKU(NoSKU As String, Presupuesto As Decimal)
        QryInsUpDel("INSERT INTO SKUMaster (NoSKU, Cliente, MonedaSKU, Presupuesto, Utilizado, Disponible, EstatusSKU) VALUES ('" & NoSKU & "', 'CLIENTE DEMO SA DE CV', 'PESOS - MXN', " & Presupuesto & ", 0, " & Presupuesto & ", 'ABIERTO')")
    End Sub

    ''' <summary>Captures a line: the code as the user leaves it, the quantity, then Add.</summary>
    Private Shared Sub Partida(f As FrmRequisicion, Codigo As String, Cantidad As Integer)
        f.Codigo.Text = Codigo
        Clic(f.Codigo, "OnValidated")
        f.Cantidad.Text = CStr(Cantidad)
        Clic(f.Cantidad, "OnValidated")
        f.TipoMov.Text = "ORDENAR"
        f.btnAdd.PerformClick()
    End Sub

    <Fact>
    Public Sub NuevaDesdeElMenuSeCapturaYSeGuarda()
        NuevoSKU("INS-7601", 10000)
        Using d As New Dialogos
            Dim Login As New FrmLogin
            Login.Show()
            Login.txtUsuario.Text = "admin"
            Login.txtPassword.Text = "admin"
            Login.btnLogin.PerformClick()
            Esperar(Function() Formas.FrmMain.Visible)
            Formas.FrmMain.BtnCompras.PerformClick()
            Formas.FrmMain.BtnReqElec.PerformClick()
            Dim f = Formas.FrmRequisicion
            d.Clave("1234")
            f.BtnNuevo.PerformClick()
            Assert.Equal({"PENDIENTE", "admin"}, {f.Estatus.Text, f.Capturo.Text})
            Elegir(f.Proveedor, Prov)
            Assert.Equal({"CAB-002", "GUA-003", "TUB-001"}, f.Codigo.Items.Cast(Of String)())
            Elegir(f.Solicitante, "JUAN PEREZ-MANTENIMIENTO")
            Clic(f.Solicitante, "OnValidated")
            Assert.Equal({"JUAN PEREZ", "MANTENIMIENTO"}, {f.Solicitante.Text, f.Depto.Text})
            f.TipoReq.Text = "MATERIALES"
            f.CargoA.Text = "MANTENIMIENTO"
            f.NoSKU.Text = "INS-7601"
            Clic(f.NoSKU, "OnValidated")
            Assert.Equal({CDec(10000).ToString("C2"), "MXN"}, {f.Disponible.Text, f.MonedaSKU.Text})
            Partida(f, "TUB-001", 4)
            Partida(f, "GUA-003", 2)
            Assert.Equal(2, f.DGVDatos.Rows.Count)
            Assert.Equal(CDec(770).ToString("C2"), f.SubTotal.Text)
            f.btnIva16.PerformClick()
            Assert.Equal({CDec(123.2).ToString("C2"), CDec(893.2).ToString("C2"), "PERMITIDA"}, {f.Iva.Text, f.Total.Text, f.AprobSKU.Text})
            f.btnGrabar.PerformClick()
            Assert.Equal({"Atención! Registro guardado exitosamente."}, d.Mensajes)
            Assert.Equal("893.2", DLookup("Total", "Req", "NoReq=" & f.NoReq.Text))
            Formas.FrmRequisicion = Nothing
        End Using
    End Sub

End Class
