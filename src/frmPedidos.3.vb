Imports System.Data.SqlClient
Imports System.Globalization

Partial Public Class frmPedidos

    Public Sub MarcaRequisiciones()
        If NoReq.Text Is Nothing Then

        Else
            ' NoReq is a comma list, and spaces are removed before splitting. Entries that are
            ' empty or not integers are skipped, so "12, 15,x" marks requisitions 12 and 15.
            Dim NoReqC() As String = NoReq.Text.Trim.Replace(" ", "").Split(",")
            For Each s In NoReqC
                Dim miN As Integer
                If Not s = "" AndAlso Integer.TryParse(s, miN) Then
                    ' Each listed requisition gets this order's status, number and date, and
                    ' Ordenada=1.
                    QryInsUpDel("UPDATE Req SET EstatusOC ='" & Estatus.Text.Replace("'", "''") & "', NoOc='" & NoPedido.Text.Replace("'", "''") & "', Ordenada=1, FechaOC='" & Fecha.Value & "' WHERE NoReq=" & miN & "")
                End If
            Next
        End If

    End Sub

    Private Sub FechaEnt_MouseDown(sender As Object, e As MouseEventArgs) Handles FechaEnt.MouseDown
        Select Case e.Button
            Case MouseButtons.Left
                ' A left click sets and shows today's date.
                FechaEnt.Format = DateTimePickerFormat.Short
                FechaEnt.Value = Date.Today
            Case MouseButtons.Right
                ' A right click only blanks the display through a custom format of a single space.
                ' Value keeps its previous date.
                FechaEnt.Format = DateTimePickerFormat.Custom
                FechaEnt.CustomFormat = " "
        End Select
    End Sub

    Public Sub CargarDGVDatos()
        Dim consulta1 As String = "Select * from PedidosDet where IdPedido=@IdPedido order by Linea"
        Dim conn As New SqlConnection(cstring)
        Try
            conn.Open()
            Dim command As New SqlCommand
            command.CommandText = consulta1
            command.CommandType = CommandType.Text
            command.Connection = conn
            command.Parameters.AddWithValue("@IdPedido", IdReg.Text)
            Dim adaptador As New SqlDataAdapter(command)
            Dim dataset As New DataSet
            adaptador.Fill(dataset)
            BindingSource1.DataSource = dataset.Tables(0).DefaultView
            DGVArticulos.DataSource = BindingSource1
            ' Columns are hidden by position, which depends on the column order returned by Select
            ' * from PedidosDet. Positions 0-2 and 10-14 are hidden and 3-9 stay visible. A column
            ' added to the table shifts these positions.
            DGVArticulos.Columns(0).Visible = False
            DGVArticulos.Columns(1).Visible = False
            DGVArticulos.Columns(2).Visible = False
            DGVArticulos.Columns(10).Visible = False
            DGVArticulos.Columns(11).Visible = False
            DGVArticulos.Columns(12).Visible = False
            DGVArticulos.Columns(13).Visible = False
            DGVArticulos.Columns(14).Visible = False
            DGVArticulos.Columns("Linea").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            DGVArticulos.Columns("Cantidad").DefaultCellStyle.Format = "F2"
            DGVArticulos.Columns("Cantidad").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            DGVArticulos.Columns("Precio").DefaultCellStyle.Format = "C2"
            DGVArticulos.Columns("Precio").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            DGVArticulos.Columns("Importe").DefaultCellStyle.Format = "C2"
            DGVArticulos.Columns("Importe").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            FormatoFilas()


            conn.Close()
            command = Nothing
        Catch ex As Exception
            MsgBox(ex.ToString(), MsgBoxStyle.Information)
        End Try
    End Sub

    Public Sub FormatoFilas()
        DGVArticulos.Columns("Linea").Width = 50
        DGVArticulos.Columns("Codigo").Width = 75
        DGVArticulos.Columns("Descripcion").Width = 360
        DGVArticulos.Columns("Udm").Width = 75
        DGVArticulos.Columns("Cantidad").Width = 55
        DGVArticulos.Columns("Precio").Width = 75
        DGVArticulos.Columns("Importe").Width = 75

        With DGVArticulos
            ' Headers are set by position and must line up with the named columns sized above: 3
            ' is Linea through 9, which is Importe.
            .Columns(3).HeaderText = "LINEA"
            .Columns(4).HeaderText = "CODIGO"
            .Columns(5).HeaderText = "DESCRIPCION"
            .Columns(6).HeaderText = "U. DE M."
            .Columns(7).HeaderText = "CANT."
            .Columns(8).HeaderText = "PRECIO"
            .Columns(9).HeaderText = "TOTAL"
        End With

    End Sub

    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        ' BitData is built before anything is cleared, so the log entry written after the delete
        ' still carries the deleted order's number, register and supplier.
        Dim BitData As String = "No. de Reg.: " & IdReg.Text & " No. OC: " & NoPedido.Text & " Fecha eliminación: " & Date.Today.ToString("dd/MM/yyyy") & " Proveedor: " & Proveedor.Text

        If (NoPedido.Text Is Nothing Or IsDBNull(NoPedido.Text) Or NoPedido.Text = "") Then
            MsgBox("Atención! Cargue un registro para continuar.", MsgBoxStyle.Information, "Mensaje del Sistema")
            Exit Sub
        Else
            ' Only orders in status ABIERTA can be deleted; any other status falls through to the
            ' refusal message at the end.
            If Estatus.Text = "ABIERTA" Then
                'NO Permisos de eliminación
                If PassReg = False Then
                    ' The password dialog is shown only while PassReg is False. After one
                    ' successful check, later deletions from this form skip the dialog and set
                    ' VarClaveOK directly.
                    VarOpcion = "Orden de Compra"
                    FrmAcceso.ShowDialog()
                Else
                    VarClaveOK = True
                End If

                ' VarClaveOK is read after the dialog closes. Setting PassReg here is what lets
                ' the next deletion skip the password prompt.
                If VarClaveOK = True Then
                    PassReg = True
                    Dim result As Integer = MsgBox("Atención! Esta seguro de elimiar esta Orden de Compra?", MsgBoxStyle.YesNo, "Mensaje del Sistema")
                    If result = MsgBoxResult.Yes Then
                        Try
                            Dim DeleteOC As String = "DELETE FROM Pedidos WHERE NoPedido=@NoPedido"
                            Dim DeleteDetOC As String = "DELETE FROM PedidosDet WHERE NoPedido=@NoPedido"
                            Using conn As New SqlConnection(cstring)
                                conn.Open()
                                ' Detail lines are deleted before the header row, on the same
                                ' connection. Both deletes match on NoPedido, not IdPedido.
                                Using cmd2 As New SqlCommand(DeleteDetOC, conn)
                                    cmd2.Parameters.AddWithValue("NoPedido", NoPedido.Text)
                                    cmd2.ExecuteNonQuery()
                                End Using
                                Using cmd As New SqlCommand(DeleteOC, conn)
                                    cmd.Parameters.AddWithValue("NoPedido", NoPedido.Text)
                                    cmd.ExecuteNonQuery()
                                End Using
                            End Using
                            CreaBitacora(varUsuarioAcceso, "Orden de Compra", "Eliminar OC", BitData)
                            Capturo.Text = ""
                            LimpiarCampos(Me)
                            DGVArticulos.DataSource = Nothing
                            DGVArticulos.Columns.Clear()
                            DGVArticulos.Rows.Clear()
                            btnNuevo.Enabled = True
                            btnCancelar.Enabled = False
                            btnImprimir.Enabled = False
                            btnMail.Enabled = False
                            Call BloquearOC(True)
                            save = False
                            ' The search combo is reloaded so the deleted order no longer appears
                            ' in it.
                            TwoColCombo(CboBusOC, "Pedidos", "NoPedido", "CONCAT(NoPedido, '-',Proveedor) AS DisplayText")
                            btnNuevo.Focus()
                            MsgBox("Atención! Orden de Compra eliminada con éxito.", MsgBoxStyle.Information, "Mensaje del Sistema")
                        Catch ex As Exception
                            MsgBox(ex.ToString())
                        End Try
                    End If
                Else
                    MsgBox("Contraseña incorrecta o usuario no autorizado", MsgBoxStyle.Information, "Mensaje del Sistema")
                End If
            Else
                MsgBox("Atención! Esta Orden de Compra no puede ser eliminada.", MsgBoxStyle.Information, "Mensaje del Sistema")
            End If
        End If
    End Sub

    Private Sub Proveedor_Validated(sender As Object, e As EventArgs) Handles Proveedor.Validated

    End Sub

    Private Sub Proveedor_KeyDown(sender As Object, e As KeyEventArgs) Handles Proveedor.KeyDown

    End Sub

    Public Sub ArmaDireccion()
        ' Every field is a separate lookup on the exact supplier name in RazonSoc.
        Dim CalleP As String = DLookup("Calle", "Proveedores", "RazonSoc='" & Proveedor.Text.Replace("'", "''") & "'")
        Dim NumeroP As String = DLookup("Numero", "Proveedores", "RazonSoc='" & Proveedor.Text.Replace("'", "''") & "'")
        Dim ColoniaP As String = DLookup("Colonia", "Proveedores", "RazonSoc='" & Proveedor.Text.Replace("'", "''") & "'")
        Dim EstadoP As String = DLookup("Estado", "Proveedores", "RazonSoc='" & Proveedor.Text.Replace("'", "''") & "'")
        Dim CodPosP As String = DLookup("CodPos", "Proveedores", "RazonSoc='" & Proveedor.Text.Replace("'", "''") & "'")
        Dim MunicP As String = DLookup("Estado", "Proveedores", "RazonSoc='" & Proveedor.Text.Replace("'", "''") & "'")
        Dim TelP As String = DLookup("TelUno", "Proveedores", "RazonSoc='" & Proveedor.Text.Replace("'", "''") & "'")

        Direccion.Text = CalleP & " " & NumeroP & " COL. " & ColoniaP & vbCrLf & EstadoP & ",  CP " & CodPosP & vbCrLf & TelP
        EnviarA.Focus()
    End Sub

    Private Sub EnviarA_Validated(sender As Object, e As EventArgs) Handles EnviarA.Validated

    End Sub

    Private Sub EnviarA_KeyDown(sender As Object, e As KeyEventArgs) Handles EnviarA.KeyDown

    End Sub

    Public Sub ArmaDireccionEnvio()
        Dim Empresa As String = DLookup("Empresa", "Compradores", "Comprador='" & EnviarA.Text.Replace("'", "''") & "'")
        Dim CalleP As String = DLookup("Direccion", "Compradores", "Comprador='" & EnviarA.Text.Replace("'", "''") & "'")
        Dim Ciudad As String = DLookup("Ciudad", "Compradores", "Comprador='" & EnviarA.Text.Replace("'", "''") & "'")
        Dim CP As String = DLookup("Cp", "Compradores", "Comprador='" & EnviarA.Text.Replace("'", "''") & "'")
        Dim TelP As String = DLookup("Telefono", "Compradores", "Comprador='" & EnviarA.Text.Replace("'", "''") & "'")

        DireccionEnv.Text = Empresa & vbCrLf & CalleP & vbCrLf & Ciudad & ", " & CP & vbCrLf & TelP

    End Sub

    Private Sub Codigo_Validated(sender As Object, e As EventArgs) Handles Codigo.Validated
        CargaRegistro()
    End Sub

    Private Sub Codigo_KeyDown(sender As Object, e As KeyEventArgs) Handles Codigo.KeyDown
        If e.KeyCode = Keys.Enter Then
            CargaRegistro()
        End If
    End Sub

    Public Sub CargaRegistro()
        If (Codigo.Text Is Nothing Or IsDBNull(Codigo.Text) Or Codigo.Text = "") Then
            'No hace nada
        Else
            If (NoPedido.Text Is Nothing Or IsDBNull(NoPedido.Text) Or NoPedido.Text = "") Then
                MsgBox("Atención!, No Existe NO. DE ORDEN DE COMPRA, imposible continuar", MsgBoxStyle.Critical, "Mensaje del Sistema")
            Else
                Linea.Text = DMaxCriterio("Linea", "PedidosDet", "IdPedido='" & IdReg.Text.Replace("'", "''") & "'") + 1
                Descripcion.Text = DLookup("Descripcion", "Articulos", "Codigo='" & Codigo.Text.Replace("'", "''") & "'")
                Cantidad.Text = 1
                Udm.Text = DLookup("Udm", "Articulos", "Codigo='" & Codigo.Text.Replace("'", "''") & "'")
                PrecioEncontrado = DLookup("PrecioC", "Articulos", "Codigo='" & Codigo.Text.Replace("'", "''") & "'")
                Precio.Text = PrecioEncontrado.ToString("c2")
                ' Quantity is preset to 1, so the first Importe equals the catalogue price.
                Importe.Text = FormatCurrency(Precio.Text * Cantidad.Text, 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                Cantidad.Focus()
                Cantidad.SelectAll()
            End If
        End If
    End Sub

    Private Sub Descripcion_Validated(sender As Object, e As EventArgs) Handles Descripcion.Validated
        CargaRegistroDesc()
    End Sub

    Private Sub Descripcion_KeyDown(sender As Object, e As KeyEventArgs) Handles Descripcion.KeyDown
        If e.KeyCode = Keys.Enter Then
            CargaRegistroDesc()
        End If
    End Sub

    Public Sub CargaRegistroDesc()
        ' Here the order number is checked before the description, so the warning appears even
        ' when the description is empty. CargaRegistro checks the code first and stays silent.
        If (NoPedido.Text Is Nothing Or IsDBNull(NoPedido.Text) Or NoPedido.Text = "") Then
            MsgBox("Atención!, No Existe NO. DE ORDEN DE COMPRA, imposible continuar", MsgBoxStyle.Critical, "Mensaje del Sistema")

        Else
            If (Descripcion.Text Is Nothing Or IsDBNull(Descripcion.Text) Or Descripcion.Text = "") Then
                'No hace nada
            Else
                Linea.Text = DMaxCriterio("Linea", "PedidosDet", "IdPedido='" & IdReg.Text.Replace("'", "''") & "'") + 1
                ' This is the reverse of CargaRegistro: the code is looked up from the exact
                ' description text.
                Codigo.Text = DLookup("Codigo", "Articulos", "Descripcion='" & Descripcion.Text.Replace("'", "''") & "'")
                Cantidad.Text = 1
                Udm.Text = DLookup("Udm", "Articulos", "Descripcion='" & Descripcion.Text.Replace("'", "''") & "'")
                PrecioEncontrado = DLookup("PrecioC", "Articulos", "Descripcion='" & Descripcion.Text.Replace("'", "''") & "'")
                Precio.Text = PrecioEncontrado.ToString("c2")
                Importe.Text = FormatCurrency(Precio.Text * Cantidad.Text, 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                Cantidad.Focus()
                Cantidad.SelectAll()
            End If
        End If
    End Sub

    Private Sub Cantidad_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Cantidad.KeyPress
        NumConFrac(sender, e)
    End Sub

    Private Sub Cantidad_Validated(sender As Object, e As EventArgs) Handles Cantidad.Validated
        CalcularImporte()
        Precio.Focus()
    End Sub

    Private Sub Cantidad_KeyDown(sender As Object, e As KeyEventArgs) Handles Cantidad.KeyDown
        If e.KeyCode = Keys.Enter Then
            CalcularImporte()
            Precio.Focus()
        End If
    End Sub

    Private Sub Precio_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Precio.KeyPress
        NumConFrac(sender, e)
    End Sub

    Private Sub Precio_Validated(sender As Object, e As EventArgs) Handles Precio.Validated
        CalcularImporte()
        btnAddReg.Focus()
    End Sub

    Private Sub Precio_KeyDown(sender As Object, e As KeyEventArgs) Handles Precio.KeyDown
        If e.KeyCode = Keys.Enter Then
            CalcularImporte()
            btnAddReg.Focus()
        End If
    End Sub

    Private Sub Precio_Leave(sender As Object, e As EventArgs) Handles Precio.Leave
        Dim result As Decimal
        If Decimal.TryParse(Precio.Text, result) Then
            ' El texto se pudo convertir a decimal, muestra el resultado formateado
            Precio.Text = result.ToString("C2")
        Else
            ' Text that is not a number is replaced by $0.00.
            Precio.Text = Decimal.Zero.ToString("C2")
        End If
    End Sub

    ''' <summary>
    ''' On entry the price is shown as a plain number (N2) for editing. On leaving it is shown as
    ''' currency (C2).
    ''' </summary>
    Private Sub Precio_Enter(sender As Object, e As EventArgs) Handles Precio.Enter
        Dim result As Decimal
        If Decimal.TryParse(Precio.Text, NumberStyles.Currency, Nothing, result) Then
            ' El texto se pudo convertir a decimal, muestra el resultado formateado
            Precio.Text = result.ToString("N2")
        End If
    End Sub

    Private Sub CalcularImporte()
        Dim valCantidad As Decimal = 0
        Dim valPrecio As Decimal = 0

        ' A quantity that does not parse stays 0, which gives an Importe of $0.00.
        Decimal.TryParse(Me.Cantidad.Text, valCantidad)
        ' Precio_Leave has already reformatted the price as currency before Validated runs, so the
        ' currency number style is needed to read it back. Example: 3 × $12.50 gives $37.50.
        Decimal.TryParse(Me.Precio.Text, NumberStyles.Currency, Nothing, valPrecio)

        ' Convierte los valores en texto a números decimales y calcula el importe
        Dim valImporte As Decimal = valCantidad * valPrecio

        ' Muestra el resultado formateado en el campo Importe
        Importe.Text = valImporte.ToString("C2")
    End Sub

    Private Sub DGVArticulos_CellContentDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGVArticulos.CellContentDoubleClick

    End Sub

    Private Sub btnDelReg_Click(sender As Object, e As EventArgs) Handles btnDelReg.Click
        If (Linea.Text Is Nothing Or IsDBNull(Linea.Text) Or Linea.Text = "") Then
            MsgBox("Atención! Cargue una partida para eliminar.", MsgBoxStyle.Information, "Mensaje del Sistema")
            Exit Sub
        Else
            ' Advertencia de eliminación de registro
            Dim result As Integer = MsgBox("Seguro(a) de eliminar la partida actual?", MsgBoxStyle.YesNo, "Mensaje del Sistema")
            If result = MsgBoxResult.Yes Then
                ' This delete matches on NoPedido and Linea, while insert and update match on
                ' IdPedido.
                Dim consulta As String = "DELETE FROM PedidosDet WHERE NoPedido=@NoPedido AND Linea=@Linea"
                Try
                    Dim conn As New SqlConnection(cstring)
                    Dim cmd As New SqlCommand(consulta, conn)
                    conn.Open()
                    cmd.Parameters.AddWithValue("@NoPedido", NoPedido.Text)
                    cmd.Parameters.AddWithValue("@Linea", Linea.Text)
                    cmd.ExecuteNonQuery()
                    conn.Close()
                    MsgBox("Atención! Partida eliminada exitosamente.", MsgBoxStyle.Information, "Mensaje del Sistema")
                    'Reenumera y actualiza -  UPDATE
                    CargarDGVDatos()
                    ReEnumeraLineas()
                    CargarDGVDatos()
                    LimpiarDet()
                    btnSubTotal.PerformClick()
                    ' Clearing the edit flag makes the next btnAddReg insert a new line instead of
                    ' updating one.
                    GlobalVariables.EditRegOCP = False
                Catch ex As Exception
                    MsgBox(ex.ToString())
                End Try
            End If
        End If
    End Sub


    ''' <summary>
    ''' Lines are numbered 1..n in the grid's current row order and written back by Id. The load
    ''' query sorts by Linea, so existing order is kept. An empty grid updates nothing.
    ''' </summary>
    Public Sub ReEnumeraLineas()
        Dim NUMERO_INICIAL As Integer = 0
        Dim NoReg As String = IdReg.Text
        Dim NoLinea As String = ""
        For Each Reng As DataGridViewRow In DGVArticulos.Rows
            NUMERO_INICIAL += 1 ' incrementa en 1 
            ' The grid must contain a column named Id. Each row's update opens its own connection.
            NoLinea = Reng.Cells("Id").Value
            ActualizaLineadetalle(NUMERO_INICIAL, NoReg, NoLinea)
        Next
    End Sub

    Public Sub ActualizaLineadetalle(ByVal NoLin As Integer, ByVal NoReg As String, ByVal Id As String)
        Try
            Using con As New SqlConnection(cstring)
                Dim a1 As String = "UPDATE PedidosDet SET Linea = @Linea WHERE IdPedido = @IdPedido And Id = @Id"
                Dim cmd As New SqlCommand(a1, con)
                con.Open()
                cmd.Parameters.AddWithValue("@Linea", NoLin)
                cmd.Parameters.AddWithValue("@IdPedido", NoReg)
                cmd.Parameters.AddWithValue("@Id", Id)
                cmd.ExecuteNonQuery()
                con.Close()
            End Using
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Public Sub LimpiarDet()
        Dim CampoArr() As Object
        CampoArr = New Object() {Linea, Codigo, Descripcion, Udm, Cantidad, Precio, Importe}
        For Each ctl As Control In CampoArr
            ctl.Text = ""
        Next
    End Sub

    Private Sub btnSubTotal_Click(sender As Object, e As EventArgs) Handles btnSubTotal.Click
        TotalizaPedido()
        ' This gives the subtotal without VAT. PrcIva is left unchanged.
        Iva.Text = 0
        Total.Text = SubTotal.Text
    End Sub

    Private Sub btnIva0_Click(sender As Object, e As EventArgs) Handles btnIva0.Click
        TotalizaPedido()
        PrcIva.Text = 0
        Iva.Text = "0.00"
        Total.Text = SubTotal.Text
    End Sub

    Private Sub BtnIva8_Click(sender As Object, e As EventArgs) Handles BtnIva8.Click
        TotalizaPedido()
        ' PrcIva holds the rate as a fraction. A subtotal of 1,000 gives IVA 80 and a total of
        ' 1,080.
        PrcIva.Text = 0.08
        Dim SubTot, CalIva, CalTot As Double
        SubTot = SubTotal.Text
        CalIva = SubTot * 0.08
        CalTot = SubTot + CalIva
        Iva.Text = CalIva.ToString("c2")
        Total.Text = CalTot.ToString("c2")
    End Sub

    Private Sub btnIva16_Click(sender As Object, e As EventArgs) Handles btnIva16.Click
        TotalizaPedido()
        ' At 16 %, a subtotal of 1,000 gives IVA 160 and a total of 1,160.
        PrcIva.Text = 0.16
        Dim SubTot, CalIva, CalTot As Double
        SubTot = SubTotal.Text
        CalIva = SubTot * 0.16
        CalTot = SubTot + CalIva
        Iva.Text = CalIva.ToString("c2")
        Total.Text = CalTot.ToString("c2")
    End Sub

    Public Sub TotalizaPedido()
        Dim Importes As Double = 0

        For Each Registro As DataGridViewRow In DGVArticulos.Rows
            ' The sum uses the stored Importe of every grid row. A line still in the entry boxes
            ' and not yet added is not counted.
            Importes += Val(Registro.Cells("Importe").Value)
        Next

        SubTotal.Text = Importes.ToString("C2")
    End Sub

    Private Sub btnAddReg_Click(sender As Object, e As EventArgs) Handles btnAddReg.Click
        ' Verificamos que los campos obligatorios no estén vacíos.
        Dim I_Obli() As Object
        ' Each control's Tag holds the field name shown in the message.
        I_Obli = New Object() {Codigo, Descripcion, Udm, Cantidad, Precio, Importe}
        For Each ctrl As Windows.Forms.Control In I_Obli
            If (ctrl.Text Is Nothing Or IsDBNull(ctrl.Text) Or ctrl.Text = "") Then
                MsgBox("Atención! El campo " & ctrl.Tag & " es obligatorio.", MsgBoxStyle.Information, "Mensaje del Sistema")
                Exit Sub
            End If
        Next
        'Fin de campos obligatorios

        Dim consulta As String = ""

        ' EditRegOCP selects insert or update. The update matches IdPedido and Linea and also sets
        ' Linea to the same value, so it can never change a line's number.
        If EditRegOCP = False Then
            consulta = "INSERT INTO PedidosDet (IdPedido, NoPedido, Linea, Codigo, Descripcion, Udm, Cantidad, Precio, Importe, PorRecibir) VALUES (@IdPedido, @NoPedido, @Linea, @Codigo, @Descripcion, @Udm, @Cantidad, @Precio, @Importe, @PorRecibir)"
        ElseIf EditRegOCP = True Then
            consulta = "UPDATE PedidosDet SET IdPedido=@IdPedido, NoPedido=@NoPedido, Linea=@Linea, Codigo=@Codigo, Descripcion=@Descripcion, Udm=@Udm, Cantidad=@Cantidad, Precio=@Precio, Importe=@Importe, PorRecibir=@PorRecibir WHERE IdPedido =@IdPedido AND Linea=@Linea"
        End If

        Try
            Dim conn As New SqlConnection(cstring)
            Dim cmd As New SqlCommand(consulta, conn)
            conn.Open()
            cmd.Parameters.AddWithValue("@IdPedido", IdReg.Text)
            cmd.Parameters.AddWithValue("@NoPedido", NoPedido.Text)
            cmd.Parameters.AddWithValue("@Linea", Linea.Text)
            cmd.Parameters.AddWithValue("@Codigo", Codigo.Text)
            cmd.Parameters.AddWithValue("@Descripcion", Descripcion.Text)
            cmd.Parameters.AddWithValue("@Udm", Udm.Text)
            cmd.Parameters.AddWithValue("@Cantidad", CDbl(Cantidad.Text))
            cmd.Parameters.AddWithValue("@Precio", CDbl(Precio.Text))
            cmd.Parameters.AddWithValue("@Importe", CDbl(Importe.Text))
            ' PorRecibir starts equal to the ordered quantity.
            cmd.Parameters.AddWithValue("@PorRecibir", CDbl(Cantidad.Text))
            cmd.ExecuteNonQuery()
            conn.Close()
            CargarDGVDatos()
            GlobalVariables.EditRegOCP = False
            btnSubTotal.PerformClick()
            MsgBox("Atención! Partida agregada exitosamente.", MsgBoxStyle.Information, "Mensaje del Sistema")
        Catch ex As Exception
            MsgBox(ex.ToString())
        End Try

        ' PrecioEncontrado is the catalogue price loaded when the line was filled. If the entered
        ' price differs, the catalogue is updated with it.
        If PrecioEncontrado <> CDbl(Precio.Text) Then
            Dim UdmC As String = DLookup("UdmC", "Articulos", "Codigo='" & Codigo.Text.Replace("'", "''") & "'")
            Dim UdmV As String = DLookup("UdmV", "Articulos", "Codigo='" & Codigo.Text.Replace("'", "''") & "'")
            Dim PiezasUni As Double = DLookupNum("PiezasUni", "Articulos", "Codigo='" & Codigo.Text.Replace("'", "''") & "'")

            ' When purchase and sale units match, both prices take the entered price. Otherwise
            ' the sale price is per piece. Example: Precio 120 with PiezasUni 12 gives PrecioV 10
            ' and PrecioC 120.
            If UdmC = UdmV Then
                QryInsUpDel("update Articulos set PrecioV=" & CDbl(Precio.Text) & " where Codigo='" & Codigo.Text.Replace("'", "''") & "'")
                QryInsUpDel("update Articulos set PrecioC=" & CDbl(Precio.Text) & " where Codigo='" & Codigo.Text.Replace("'", "''") & "'")
            Else
                Dim PrecioUnit As Double = CDbl(Precio.Text) / CInt(PiezasUni)
                QryInsUpDel("update Articulos set PrecioV=" & PrecioUnit & " where Codigo='" & Codigo.Text.Replace("'", "''") & "'")
                QryInsUpDel("update Articulos set PrecioC=" & CDbl(Precio.Text) & " where Codigo='" & Codigo.Text.Replace("'", "''") & "'")
            End If
        End If

        LimpiarDet()
        ' Totals go back to the no-VAT state after each add, so a VAT button has to be pressed
        ' again.
        btnSubTotal.PerformClick()
    End Sub

    Private Sub btnCompradores_Click(sender As Object, e As EventArgs) Handles btnCompradores.Click
        frmCompradores.tblname("Compradores")
        frmCompradores.CargarDGV1()
        frmCompradores.cboSet(EnviarA)
        frmCompradores.setTitulo("Catálogo de Compradores")
        frmCompradores.ShowDialog()
    End Sub
End Class
