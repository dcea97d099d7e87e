Imports System.Data.SqlClient
Imports Microsoft.Reporting.WinForms
Imports System.Text.Json
Imports System.Net.Http
Imports System.Net.Http.Headers
Imports System.Text.Json.Serialization

Partial Public Class frmPedidos
    Inherits System.Windows.Forms.Form

    Private Sub PanelBarraTitulo_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PanelBarraTitulo.MouseMove
        ReleaseCapture()
        ' 0x112 is WM_SYSCOMMAND and 0xF012 asks Windows to move the window as if its caption were
        ' dragged. ReleaseCapture must run first so the system can take over the mouse. This lets
        ' the user drag the form by the panel.
        SendMessage(Me.Handle, &H112, &HF012, 0)
    End Sub
    Private Sub lblEmpresa_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblEmpresa.MouseMove
        ReleaseCapture()
        SendMessage(Me.Handle, &H112, &HF012, 0)
    End Sub

    Private Sub btnCerrar_Click(sender As Object, e As EventArgs) Handles btnCerrar.Click
        ' save stays True from Nuevo until a successful Grabar. While it is set, closing the form
        ' and starting another order are both blocked.
        If save = True Then
            MsgBox("Atención! Hay una Orden de Compra en proceso, Guarda o Cancela para continuar.", MsgBoxStyle.Information)
        Else
            Me.Close()
            CerrarFormulario()
        End If
    End Sub
    Private Sub btnMinimizar_Click(sender As Object, e As EventArgs) Handles btnMinimizar.Click
        Me.WindowState = FormWindowState.Minimized
    End Sub

    Private Sub frmPedidos_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Initialize variables
        PassReg = False
        Me.KeyPreview = True
        save = False

        ' Populate combo boxes
        LlenarCombo(Proveedor, "Proveedores", "RazonSoc", "RazonSoc")
        LlenarCombo(Descripcion, "Articulos", "Descripcion", "Descripcion")
        LlenarCombo(Codigo, "Articulos", "Codigo", "Codigo")
        LlenarCombo(EnviarA, "Compradores", "Comprador", "Comprador")
        LlenarCombo(MetodoEnv, "CatMetodoEnv", "Concepto", "Concepto")
        ' Each entry shows "NoPedido-Proveedor" and keeps NoPedido as its value.
        TwoColCombo(CboBusOC, "Pedidos", "NoPedido", "CONCAT(NoPedido, '-',Proveedor) AS DisplayText")

        ' The flag is cleared before loading so the next normal open starts with an empty, locked
        ' form.
        If OCPFromHist Then
            OCPFromHist = False
            LimpiarCampos(Me)
            ActualizarForm(NoOCP)
        Else
            BloquearOC(True)
            LimpiarCampos(Me)
        End If
    End Sub
    Public Sub ActualizarForm(IdOrden As Integer)
        IdReg.Text = IdOrden
        Dim Conexion As New SqlConnection(cstring)
        Dim SqlStr = "Select * from Pedidos where IdReg=" & IdOrden
        Try
            Dim SqlCmd As New SqlCommand(SqlStr, Conexion)
            Dim DR As SqlDataReader
            Conexion.Open()
            DR = SqlCmd.ExecuteReader()
            ' If no row matches, the fields stay cleared but IdReg still shows the requested id.
            If DR.HasRows Then
                DR.Read()
                NoPedido.Text = DR.Item("NoPedido")
                NoReq.Text = DR.Item("NoReq")
                Capturo.Text = DR.Item("Capturo")
                Estatus.Text = DR.Item("Estatus")
                Fecha.Value = DR.Item("Fecha")
                FechaEnt.Value = DR.Item("FechaEnt")
                Proveedor.Text = DR.Item("Proveedor")
                EnviarA.Text = DR.Item("EnviarA")
                Direccion.Text = DR.Item("Direccion")
                DireccionEnv.Text = DR.Item("DireccionEnv")
                Atencion.Text = DR.Item("Atencion")
                MetodoEnv.Text = DR.Item("MetodoEnv")
                Obs.Text = DR.Item("Obs")
                Moneda.Text = DR.Item("Moneda")
                SubTotal.Text = FormatCurrency(DR.Item("SubTotal"), 2)
                Iva.Text = FormatCurrency(DR.Item("Iva"), 2)
                Total.Text = FormatCurrency(DR.Item("Total"), 2)
                PrcIva.Text = DR.Item("PrcIva")
                Notas.Text = DR.Item("Notas")
                NoSKU.Text = DR.Item("NoSKU")
                ClienteSKU.Text = DR.Item("ClienteSKU")
                CargarDGVDatos()
                ' Open and mailed orders stay editable. Received, partially received and cancelled
                ' orders are locked but can still be printed. Any other status leaves the buttons
                ' as they were.
                If Estatus.Text = "ABIERTA" Or Estatus.Text = "ENVIADO MAIL" Then
                    btnGrabar.Enabled = True
                    btnAddReg.Enabled = True
                    btnDelReg.Enabled = True
                    Codigo.Enabled = True
                    btnCancelar.Enabled = True
                    btnImprimir.Enabled = True
                    btnReqs.Enabled = True
                    btnMailReq.Enabled = True
                    BloquearOC(False)
                ElseIf Estatus.Text = "RECEPCIONADA" Or Estatus.Text = "RECEPCIONADA PARCIAL" Or Estatus.Text = "CANCELADA" Then
                    btnGrabar.Enabled = False
                    btnAddReg.Enabled = False
                    btnDelReg.Enabled = False
                    Codigo.Enabled = False
                    btnCancelar.Enabled = False
                    btnImprimir.Enabled = True
                    btnReqs.Enabled = False
                    btnMailReq.Enabled = False
                    BloquearOC(True)
                End If
            End If

            DR.Close()
            SqlCmd.Dispose()
            Conexion.Close()
        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical)
        End Try
    End Sub
    Public Sub BloquearOC(ByVal Bloquear As Boolean)
        ' NoReq, NoSKU, ClienteSKU and Codigo are not in this list. Codigo is enabled separately
        ' when a loaded order is open.
        For Each ctrl As Control In {Fecha, Proveedor, Direccion, EnviarA, DireccionEnv, Atencion, MetodoEnv, btnCatMetodo, btnCompradores, Obs, Notas, Moneda, btnAddReg, btnDelReg, DGVArticulos, btnSubTotal, btnIva0, btnIva16, BtnIva8}
            ctrl.Enabled = Not Bloquear
        Next
    End Sub
    Private Sub btnNuevo_Click(sender As Object, e As EventArgs) Handles btnNuevo.Click
        If save = True Then
            MsgBox("Atención! Hay una Orden de Compra en proceso, Guarda o Cancela para continuar.", MsgBoxStyle.Information)
            Return
        End If
        ' Once the password check passes, PassReg skips the access dialog for the rest of this
        ' form's life. Otherwise VarClaveOK is read as the dialog left it.
        If PassReg = False Then
            'Verificar contraseña de personal autorizado para hacer cambios, mandar traer el formulario de Acceso
            VarOpcion = "Orden de Compra"
            FrmAcceso.ShowDialog()
        Else
            VarClaveOK = True
        End If

        If VarClaveOK = True Then
            PassReg = True
            EditRegReq = False
            LimpiarCampos(Me)
            DGVArticulos.DataSource = Nothing
            ' DataSource is cleared before Rows.Clear because clearing rows on a data-bound grid
            ' throws.
            DGVArticulos.Columns.Clear()
            DGVArticulos.Rows.Clear()
            BloquearOC(False)
            Fecha.Value = Date.Today
            Estatus.Text = "ABIERTA"
            FechaEnt.Format = DateTimePickerFormat.Custom
            ' A single-space custom format shows the delivery date as blank. Value still holds a
            ' date, and that date is what gets saved.
            FechaEnt.CustomFormat = " "
            Capturo.Text = varUsuarioAcceso
            ' The next order number is the highest existing NoPedido plus one, for example 1041
            ' becomes 1042.
            NoPedido.Text = DMax("NoPedido", "Pedidos") + 1
            ' The stub row is inserted as soon as the order is opened so that IdReg exists before
            ' any line items are captured. SCOPE_IDENTITY in the same batch returns that new id.
            ' Saving later updates this row rather than inserting another.
            Dim SqlStr As String = "INSERT INTO Pedidos (Capturo, NoPedido) VALUES(@Capturo, @NoPedido) SELECT SCOPE_IDENTITY()"
            Try
                Dim Conexion As New SqlConnection(cstring)
                Dim SqlCmd As New SqlCommand(SqlStr, Conexion)
                Conexion.Open()
                SqlCmd.Parameters.AddWithValue("@Capturo", varUsuarioAcceso)
                SqlCmd.Parameters.AddWithValue("@NoPedido", CInt(NoPedido.Text))
                IdReg.Text = SqlCmd.ExecuteScalar
                Conexion.Close()
                SqlCmd = Nothing

                btnGrabar.Enabled = True
                btnImprimir.Enabled = False
                btnCancelar.Enabled = True
                btnMail.Enabled = False
                btnReqs.Enabled = True
                btnMailReq.Enabled = False
                save = True
                Proveedor.Focus()
            Catch ex As Exception
                MsgBox(ex.ToString)
            End Try
        Else
            MsgBox("Contraseña incorrecta o usuario no autorizado", MsgBoxStyle.Information, "Mensaje del Sistema")
        End If
    End Sub
    Private Sub btnImprimir_Click(sender As Object, e As EventArgs) Handles btnImprimir.Click
        If NoPedido.Text Is Nothing Or IsDBNull(NoPedido.Text) Or NoPedido.Text = "" Then
            MsgBox("Atención! No existe una Orden de Compra cargada para imprimir, Por favor carge una para continuar.", MsgBoxStyle.Information, "Mensaje del Sistema")
            Exit Sub
        End If

        ' The report format is picked by a case-insensitive substring of the shipping address, and
        ' Mexico is tested first. Addresses matching neither format cannot be printed.
        If DireccionEnv.Text.ToUpper.Contains("FENLEVEX - MEXICO") Then
            VarFormatoReporte = "MEXICO"
        ElseIf DireccionEnv.Text.ToUpper.Contains("FENLEVEX - USA") Then
            VarFormatoReporte = "USA"
        Else
            MsgBox("Atención! No Existe un formato de Orden de Compra para esta dirección de envio", MsgBoxStyle.Information, "Mensaje del sistema")
            Exit Sub
        End If

        VarComprador = EnviarA.Text
        varTipoReporte = "ORDEN DE COMPRA"
        ' The report receives the order number, not IdReg.
        NoOCP = NoPedido.Text
        Dim FrmRep As New FrmRepUniVCom
        FrmRep.lblEncabezado.Text = "Reporte: Orden de Compra"
        FrmRep.Text = "Reporte: Orden de Compra"
        FrmRep.ShowDialog()
    End Sub

    Private Sub btnGrabar_Click(sender As Object, e As EventArgs) Handles btnGrabar.Click

        'Validar vacios
        For Each ctrl As Control In {Fecha, Estatus, Proveedor, Direccion, EnviarA, DireccionEnv, MetodoEnv, Moneda, SubTotal, Iva, Total, NoReq, NoSKU, ClienteSKU}
            If ctrl.Text Is Nothing Or IsDBNull(ctrl.Text) Or ctrl.Text = "" Then
                ' Each control in the list needs its Tag set, because the Tag is shown as the
                ' field name.
                MsgBox("Atención! El campo " & ctrl.Tag & " es obligatorio.", MsgBoxStyle.Information, "Mensaje del sistema")
                ctrl.Focus()
                Exit Sub
            End If
        Next

        'verificar falta de capturas
        Dim LReg As Integer = DCount("Linea", "PedidosDet", "IdPedido=" & IdReg.Text)
        If LReg = 0 Then
            MsgBox("Atención! Capture Partidas en esta Orden de Compra, imposible Guardar.", MsgBoxStyle.Information, "Mensaje del Sistema")
            Exit Sub
        End If

        If PassReg = False Then
            'Verificar contraseña de personal autorizado para hacer cambios, mandar traer el formulario de Acceso
            VarOpcion = "Orden de Compra"
            FrmAcceso.ShowDialog()
        Else
            VarClaveOK = True
        End If

        If VarClaveOK = True Then
            PassReg = True
            Dim SqlStr = "UPDATE Pedidos SET Capturo=@Capturo, NoPedido=@NoPedido, NoReq=@NoReq, Estatus=@Estatus, Fecha=@Fecha, FechaEnt=@FechaEnt, Proveedor=@Proveedor, Direccion=@Direccion, EnviarA=@EnviarA, DireccionEnv=@DireccionEnv, Atencion=@Atencion, MetodoEnv=@MetodoEnv, Obs=@Obs, PrcIva=@PrcIva, Moneda=@Moneda, Subtotal=@Subtotal, Iva=@Iva, Total=@Total, Notas=@Notas, NoSKU=@NoSKU, ClienteSKU=@ClienteSKU WHERE IDReg =@IDReg"
            Try
                Dim Conexion As New SqlConnection(cstring)
                Dim SqlCmd As New SqlCommand(SqlStr, Conexion)
                Conexion.Open()
                SqlCmd.Parameters.AddWithValue("@Capturo", varUsuarioAcceso)
                SqlCmd.Parameters.AddWithValue("@NoPedido", NoPedido.Text)
                SqlCmd.Parameters.AddWithValue("@NoReq", NoReq.Text)
                SqlCmd.Parameters.AddWithValue("@Estatus", Estatus.Text)
                SqlCmd.Parameters.AddWithValue("@Fecha", Fecha.Value)
                SqlCmd.Parameters.AddWithValue("@FechaEnt", FechaEnt.Value)
                SqlCmd.Parameters.AddWithValue("@Proveedor", Proveedor.Text)
                SqlCmd.Parameters.AddWithValue("@Direccion", Direccion.Text)
                SqlCmd.Parameters.AddWithValue("@EnviarA", EnviarA.Text)
                SqlCmd.Parameters.AddWithValue("@DireccionEnv", DireccionEnv.Text)
                SqlCmd.Parameters.AddWithValue("@Atencion", Atencion.Text)
                SqlCmd.Parameters.AddWithValue("@MetodoEnv", MetodoEnv.Text)
                SqlCmd.Parameters.AddWithValue("@obs", Obs.Text)
                SqlCmd.Parameters.AddWithValue("@PrcIva", PrcIva.Text)
                SqlCmd.Parameters.AddWithValue("@Moneda", Moneda.Text)
                ' These boxes hold FormatCurrency text once an order is loaded. If CDbl fails on
                ' the text, control goes to the Catch and save stays True.
                SqlCmd.Parameters.AddWithValue("@Subtotal", CDbl(SubTotal.Text))
                SqlCmd.Parameters.AddWithValue("@Iva", CDbl(Iva.Text))
                SqlCmd.Parameters.AddWithValue("@Total", CDbl(Total.Text))
                SqlCmd.Parameters.AddWithValue("@Notas", Notas.Text)
                SqlCmd.Parameters.AddWithValue("@NoSKU", NoSKU.Text)
                SqlCmd.Parameters.AddWithValue("@ClienteSKU", ClienteSKU.Text)
                SqlCmd.Parameters.AddWithValue("@IDReg", IdReg.Text)
                SqlCmd.ExecuteNonQuery()
                Conexion.Close()
                ' save is cleared only after the UPDATE succeeds, so a failed save keeps the order
                ' marked as in progress.
                save = False

                btnImprimir.Enabled = True
                btnMail.Enabled = True
                btnMailReq.Enabled = True
                MarcaRequisiciones()
                ' The search list is reloaded so a newly saved order, or a changed supplier,
                ' appears in it.
                TwoColCombo(CboBusOC, "Pedidos", "NoPedido", "CONCAT(NoPedido, '-',Proveedor) AS DisplayText")
                MsgBox("Atención! Registro guardado exitosamente.", MsgBoxStyle.Information, "Mensaje del Sistema")
            Catch ex As Exception
                MsgBox(ex.ToString)
            End Try
        Else
            MsgBox("Contraseña incorrecta o usuario no autorizado", MsgBoxStyle.Information, "Mensaje del Sistema")
        End If
    End Sub

End Class
