Partial Public Class FrmSKUs
    Inherits Form

    Private Sub btnImprimir_Click(sender As Object, e As EventArgs) Handles btnImprimir.Click
        If NoReg.Text = Nothing Or IsDBNull(NoReg.Text) Or NoReg.Text = "" Then
            MsgBox("Atención! No existe un SKU cargado para imprimir, Por favor carge una para continuar.", MsgBoxStyle.Information, "Mensaje del Sistema")
            Exit Sub
        End If

        VarTipoReporte = "SKU"
        NoRegSKU = NoReg.Text
        'Formulario Nuevo
        Dim FormX As New frmRepUniVMan()
        FormX.lblEncabezado.Text = "Reporte: SKU"
        FormX.Text = "Reporte: SKU"
        FormX.ShowDialog()
    End Sub

    Private Sub btnGrabar_Click(sender As Object, e As EventArgs) Handles btnGrabar.Click
        Dim Ctrl As Control
        ' Every listed control must hold text. A lone space also counts as blank, which is what
        ' FechaEnt shows after a right-click clears it.
        For Each Ctrl In {Fecha, FechaEnt, Cliente, Responsable, Proyecto, NoCotizacion, NoOrdenC, TipoSKU, MonedaSKU, NoSKU, Aplicacion, Presupuesto, Utilizado, Disponible, EstatusSKU, MonedaOC, Requisitor, PrcIns, PrcMaq}
            If Ctrl.Text = Nothing Or IsDBNull(Ctrl.Text) Or Ctrl.Text = "" Or Ctrl.Text = " " Then
                MsgBox("Atención! El campo " & Ctrl.Tag & " es obligatorio.", MsgBoxStyle.Information, "Mensaje del sistema")
                Ctrl.Focus()
                Exit Sub
            End If

        Next

        ' The line items must already be stored in SKUDetalle under this Id before the header can
        ' be saved. Zero lines blocks the save.
        Dim varNumDetalles As Integer = DCount("Linea", "SKUDetalle", "IdSKU=" + Id.Text)
        If varNumDetalles = 0 Then
            MsgBox("Atención! Capture Partidas para este SKU, imposible Guardar.", MsgBoxStyle.Information, "Mensaje del Sistema")
            Exit Sub
        End If

        'Combrobar clave
        If PassReg = False Then
            VarOpcion = "Gestión de SKUs"
            FrmAcceso.ShowDialog()
        Else
            VarClaveOK = True
        End If

        If VarClaveOK Then
            PassReg = True

            Dim SqlRegUpd As String
            'Sentencia Sql
            SqlRegUpd = "UPDATE SKUMaster SET Capturo=@Capturo, NoReg=@NoReg, Fecha=@Fecha, FechaEnt=@FechaEnt, Cliente=@Cliente, Direccion=@Direccion, Responsable=@Responsable, Proyecto=@Proyecto, NoCotizacion=@NoCotizacion, NoOrdenC=@NoOrdenC, TipoSKU=@TipoSKU, MonedaSKU=@MonedaSKU, NoSKU=@NoSKU, Aplicacion=@Aplicacion, Presupuesto=@Presupuesto, Utilizado=@Utilizado, Disponible=@Disponible, EstatusSKU=@EstatusSKU, PrcIva=@PrcIva, MonedaOC=@MonedaOc, Subtotal=@Subtotal, Iva=@Iva, Total=@Total, Notas=@Notas, PrcIns=@PrcIns, PrcMaq=@PrcMaq, Requisitor=@Requisitor, Consecutivo=@Consecutivo WHERE ID =@Id"

            Try
                Dim cn As New SqlClient.SqlConnection(cstring)
                Dim cmd As New SqlClient.SqlCommand(SqlRegUpd, cn)

                cn.Open()


                cmd.Parameters.AddWithValue("@Capturo", varUsuarioAcceso)
                cmd.Parameters.AddWithValue("@NoReg", NoReg.Text)
                cmd.Parameters.AddWithValue("@Fecha", Fecha.Value)
                cmd.Parameters.AddWithValue("@FechaEnt", FechaEnt.Value)
                cmd.Parameters.AddWithValue("@Cliente", Cliente.Text)
                cmd.Parameters.AddWithValue("@Direccion", Direccion.Text)
                cmd.Parameters.AddWithValue("@Responsable", Responsable.Text)
                cmd.Parameters.AddWithValue("@Proyecto", Proyecto.Text)
                cmd.Parameters.AddWithValue("@NoCotizacion", NoCotizacion.Text)
                cmd.Parameters.AddWithValue("@NoOrdenC", NoOrdenC.Text)
                cmd.Parameters.AddWithValue("@TipoSKU", TipoSKU.Text)
                cmd.Parameters.AddWithValue("@MonedaSKU", MonedaSKU.Text)
                cmd.Parameters.AddWithValue("@NoSKU", NoSKU.Text)
                cmd.Parameters.AddWithValue("@Aplicacion", Aplicacion.Text)
                ' CDbl, CDec and CInt run before ExecuteNonQuery. Text that cannot be converted
                ' raises an error shown by the Catch, and no row is changed.
                cmd.Parameters.AddWithValue("@Presupuesto", CDbl(Presupuesto.Text))
                cmd.Parameters.AddWithValue("@Utilizado", CDbl(Utilizado.Text))
                cmd.Parameters.AddWithValue("@Disponible", CDbl(Disponible.Text))
                cmd.Parameters.AddWithValue("@EstatusSKU", EstatusSKU.Text)
                ' PrcIva holds the rate as a fraction (0, 0.08 or 0.16), set by the VAT buttons.
                cmd.Parameters.AddWithValue("@PrcIva", PrcIva.Text)
                cmd.Parameters.AddWithValue("@MonedaOC", MonedaOC.Text)
                cmd.Parameters.AddWithValue("@Subtotal", CDbl(SubTotal.Text))
                cmd.Parameters.AddWithValue("@Iva", CDbl(Iva.Text))
                cmd.Parameters.AddWithValue("@Total", CDbl(Total.Text))
                cmd.Parameters.AddWithValue("@Notas", Notas.Text)

                cmd.Parameters.AddWithValue("@PrcIns", CDec(PrcIns.Text))
                cmd.Parameters.AddWithValue("@PrcMaq", CDec(PrcMaq.Text))
                cmd.Parameters.AddWithValue("@Requisitor", Requisitor.Text)
                cmd.Parameters.AddWithValue("@Consecutivo", CInt(Consecutivo.Text))
                cmd.Parameters.AddWithValue("@Id", Id.Text)

                cmd.ExecuteNonQuery()

                cn.Close()

                save = False
                btnImprimir.Enabled = True
                btnMail.Enabled = True
                btnCerrarSKU.Enabled = True
                ' Reload the search list so a changed NoSKU or Cliente appears as "NoSKU/Cliente".
                TwoColCombo(CboBusSKU, "SKUMaster", "NoSKU", "CONCAT(NoSKU, '/',Cliente) AS DisplayText")
                MsgBox("Atención! SKU registrado con éxito.", MsgBoxStyle.Information, "Mensaje del Sistema")
            Catch ex As Exception
                MsgBox(ex.ToString)
            End Try
        Else
            MsgBox("Contraseña incorrecta o usuario no autorizado", MsgBoxStyle.Information, "Mensaje del Sistema")
        End If
    End Sub

    Private Sub FechaEnt_MouseDown(sender As Object, e As MouseEventArgs) Handles FechaEnt.MouseDown
        ' A left click sets today's date and a visible short format. A right click hides the date
        ' behind a single space, so the required-field check treats the field as empty. Value
        ' itself still holds a date.
        Select Case e.Button()
            Case Windows.Forms.MouseButtons.Left
                FechaEnt.Format = DateTimePickerFormat.Short
                FechaEnt.Value = Date.Today
            Case Windows.Forms.MouseButtons.Right
                FechaEnt.Format = DateTimePickerFormat.Custom
                FechaEnt.CustomFormat = " "
        End Select
    End Sub

    Public Sub CargarDGVDatos()
        ' Rows come back ordered by Linea. ReEnumeraLineas numbers them in this displayed order.
        Dim Qry As String = "Select * from SKUDetalle where IdSKU=@IdSKU order by Linea"
        Dim conn As New SqlClient.SqlConnection(cstring)
        Try
            Dim cmd As SqlClient.SqlCommand
            conn.Open()
            cmd = New SqlClient.SqlCommand()
            cmd.CommandText = Qry
            cmd.CommandType = CommandType.Text
            cmd.Connection = conn
            cmd.Parameters.AddWithValue("@IdSKU", Id.Text)
            Dim da As New SqlClient.SqlDataAdapter(cmd)
            'Creamos el dataset
            Dim ds As New DataSet()
            'Leemos el dataadapter 
            da.Fill(ds)
            'Ahora le damos algunas propiedades al DataGridView:
            'Llenamos el BindingSource
            BindingSource1.DataSource = ds.Tables(0).DefaultView
            'Llenamos el DataGridView
            DGVArticulos.DataSource = BindingSource1
            'Mostramos solo algunos Columnas
            DGVArticulos.Columns(0).Visible = False
            ' The first three columns stay hidden but remain in the grid. ReEnumeraLineas reads
            ' the "Id" column. FormatoFilas titles columns 3 to 9 by position, so the column order
            ' of SKUDetalle matters.
            DGVArticulos.Columns(1).Visible = False
            DGVArticulos.Columns(2).Visible = False



            'Alineamos los datos a la Derecha
            DGVArticulos.Columns("Linea").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            DGVArticulos.Columns("Cantidad").DefaultCellStyle.Format = "F2"
            DGVArticulos.Columns("Cantidad").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            DGVArticulos.Columns("Precio").DefaultCellStyle.Format = "C2"
            DGVArticulos.Columns("Precio").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            DGVArticulos.Columns("Importe").DefaultCellStyle.Format = "C2"
            DGVArticulos.Columns("Importe").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

            FormatoFilas()
            conn.Close()
            cmd = Nothing
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    Public Sub FormatoFilas()
        'Especificamos un ancho predeterminado...
        DGVArticulos.Columns("Linea").Width = 50
        DGVArticulos.Columns("Codigo").Width = 75
        DGVArticulos.Columns("Descripcion").Width = 435
        DGVArticulos.Columns("Udm").Width = 75
        DGVArticulos.Columns("Cantidad").Width = 55
        DGVArticulos.Columns("Precio").Width = 85
        DGVArticulos.Columns("Importe").Width = 85

        With DGVArticulos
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
        ' The log note is built before any check, because LimpiarCampos later empties the fields
        ' it reads.
        Dim varNote As String = "No. de Reg.: " & NoReg.Text & " No. SKU: " & NoSKU.Text & " Fecha eliminación: " & Date.Today.ToString("dd/MM/yyyy") & " Cliente: " & Cliente.Text

        If NoReg.Text = Nothing Or IsDBNull(NoReg.Text) Or NoReg.Text = "" Then
            MsgBox("Atención! Cargue un registro para continuar.", MsgBoxStyle.Information, "Mensaje del Sistema")
            Exit Sub
        End If

        ' Only records still "ABIERTO" with no amount in Utilizado can be deleted.
        If EstatusSKU.Text <> "ABIERTO" Then
            MsgBox("Atención! Este SKU no puede ser Eliminado.", MsgBoxStyle.Information, "Mensaje del Sistema")
            Exit Sub
        End If

        If Utilizado.Text = Nothing Or IsDBNull(Utilizado.Text) Or Utilizado.Text = "" Then
            ' A blank Utilizado is written back as 0 so CDbl below does not fail on empty text.
            Utilizado.Text = 0
        End If

        If CDbl(Utilizado.Text) > 0 Then
            MsgBox("Atención! Este SKU no puede ser Eliminado, ya tiene movimientos de Compras.", MsgBoxStyle.Information, "Mensaje del Sistema")
            Exit Sub
        End If


        'Combrobar clave
        If PassReg = False Then
            VarOpcion = "Gestión de SKUs"
            FrmAcceso.ShowDialog()
        Else
            VarClaveOK = True
        End If

        If VarClaveOK Then
            PassReg = True

            Dim Resp = MsgBox("Atención! Esta seguro de elimiar esta SKU?", vbYesNo, "Mensaje del Sistema")
            If Resp = vbYes Then
                Try
                    Dim SqlDelMas, SqlDelDet As String

                    SqlDelMas = "DELETE FROM SKUMaster WHERE NoReg=@NoReg"
                    ' Both deletes match on NoReg, while the grid loads details by Id through
                    ' IdSKU.
                    SqlDelDet = "DELETE FROM SKUDetalle WHERE NoRegSKU=@NoRegSKU"


                    Using cn As New SqlClient.SqlConnection(cstring)
                        cn.Open()
                        ' Detail lines are removed first, then the header, on one open connection.
                        Using cmd As New SqlClient.SqlCommand(SqlDelDet, cn)
                            cmd.Parameters.AddWithValue("NoRegSKU", NoReg.Text)
                            cmd.ExecuteNonQuery()
                        End Using
                        Using cmd As New SqlClient.SqlCommand(SqlDelMas, cn)
                            cmd.Parameters.AddWithValue("NoReg", NoReg.Text)
                            cmd.ExecuteNonQuery()
                        End Using
                    End Using

                    ' The log entry is written only after both deletes ran without error.
                    CreaBitacora(varUsuarioAcceso, "SKUs", "Eliminar KU", varNote)

                    Capturo.Text = ""
                    LimpiarCampos(Me)

                    DGVArticulos.DataSource = Nothing
                    DGVArticulos.Columns.Clear()
                    DGVArticulos.Rows.Clear()

                    btnNuevo.Enabled = True
                    btnCancelar.Enabled = False
                    btnImprimir.Enabled = False
                    btnMail.Enabled = False
                    btnCerrarSKU.Enabled = False
                    btnGrabar.Enabled = False
                    BloquearOC(True)
                    save = False
                    TwoColCombo(CboBusSKU, "SKUMaster", "NoSKU", "CONCAT(NoSKU, '/',Cliente) AS DisplayText")

                    btnNuevo.Focus()
                    MsgBox("Atención! SKU eliminado con éxito.", MsgBoxStyle.Information, "Mensaje del Sistema")
                Catch ex As Exception
                    MsgBox(ex.ToString)
                End Try
            End If
        Else
            MsgBox("Contraseña incorrecta o usuario no autorizado", MsgBoxStyle.Information, "Mensaje del Sistema")
        End If
    End Sub

    Private Sub Proveedor_KeyDown(sender As Object, e As KeyEventArgs) Handles Cliente.KeyDown
        If e.KeyCode = Keys.Enter Then
            If Not (Cliente.Text = Nothing Or IsDBNull(Cliente.Text) Or Cliente.Text = "") Then
                ' Enter and Validated do the same work. Quotes are doubled to keep the client name
                ' inside the SQL literal. The quotation list is filtered to this client, and the
                ' old choice is cleared since it may belong to the previous client.
                LlenarComboCriterio(NoCotizacion, "CotizacionMaster", "NoCot", "Cliente='" + Replace(Cliente.Text, "'", "''") + "'", "NoCot")
                NoCotizacion.Text = ""
                ArmaDireccion()
                Responsable.Focus()
            End If
        End If
    End Sub

    Private Sub Proveedor_Validated(sender As Object, e As EventArgs) Handles Cliente.Validated
        If Not (Cliente.Text = Nothing Or IsDBNull(Cliente.Text) Or Cliente.Text = "") Then
            LlenarComboCriterio(NoCotizacion, "CotizacionMaster", "NoCot", "Cliente='" + Replace(Cliente.Text, "'", "''") + "'", "NoCot")
            NoCotizacion.Text = ""
            ArmaDireccion()
            Responsable.Focus()
        End If
    End Sub
    Public Sub ArmaDireccion()
        Dim lvCalle, lvNumero, lvColonia, lvCiudad, lvCp, lvEstado, lvTelefono As String

        ' Each part comes from a separate lookup on an exact RazonSoc match with Cliente.
        lvCalle = DLookup("Calle", "Clientes", "RazonSoc='" & Replace(Cliente.Text, "'", "''") & "'")
        lvNumero = DLookup("Numero", "Clientes", "RazonSoc='" & Replace(Cliente.Text, "'", "''") & "'")
        lvColonia = DLookup("Colonia", "Clientes", "RazonSoc='" & Replace(Cliente.Text, "'", "''") & "'")
        lvCiudad = DLookup("Ciudad", "Clientes", "RazonSoc='" & Replace(Cliente.Text, "'", "''") & "'")
        lvCp = DLookup("CodPos", "Clientes", "RazonSoc='" & Replace(Cliente.Text, "'", "''") & "'")
        lvEstado = DLookup("Estado", "Clientes", "RazonSoc='" & Replace(Cliente.Text, "'", "''") & "'")
        lvTelefono = DLookup("Telefono1", "Clientes", "RazonSoc='" & Replace(Cliente.Text, "'", "''") & "'")

        ' Three lines result, for example "Street 12 COL. Center", "City, State CP 12345", then
        ' the phone.
        Direccion.Text = lvCalle & " " & lvNumero & " COL. " & lvColonia & vbCrLf & lvCiudad & ", " & lvEstado & " CP " & lvCp & vbCrLf & lvTelefono

        NoCotizacion.Focus()
    End Sub

    Private Sub Cantidad_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Cantidad.KeyPress
        Call NumConFrac(sender, e)
    End Sub

    Private Sub Cantidad_Validated(sender As Object, e As EventArgs) Handles Cantidad.Validated
        'realizamos el calculo de importe
        CalcularImporte()
        Precio.Focus()
    End Sub

    Private Sub Cantidad_KeyDown(sender As Object, e As KeyEventArgs) Handles Cantidad.KeyDown
        If e.KeyCode = Keys.Enter Then
            'realizamos el calculo de importe
            CalcularImporte()
            Precio.Focus()
        End If
    End Sub

    Private Sub Precio_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Precio.KeyPress
        Call NumConFrac(sender, e)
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
        Dim valorPrecio As Decimal
        ' Enter left the price as a plain number, so it parses here. Text that does not parse
        ' becomes $0.00.
        If Decimal.TryParse(Precio.Text, valorPrecio) Then
            Precio.Text = valorPrecio.ToString("C2")
        Else
            Precio.Text = Decimal.Zero.ToString("C2")
        End If
    End Sub

    Private Sub Precio_Enter(sender As Object, e As EventArgs) Handles Precio.Enter

        Dim valorPrecio As Decimal
        ' The currency style accepts the "$1,234.50" form left by Leave. It is shown as "1,234.50"
        ' for editing.
        If Decimal.TryParse(Precio.Text, System.Globalization.NumberStyles.Currency, Nothing, valorPrecio) Then
            Precio.Text = valorPrecio.ToString("N2")
        End If
    End Sub

    ''' <summary>
    ''' Importe = Cantidad × Precio. For example, 2.5 × $40.00 gives $100.00. Text that does not
    ''' parse counts as 0.
    ''' </summary>
    Private Sub CalcularImporte()
        Dim varCant As Decimal = 0.0
        'Declaramos precio ya que se quiere usar separador decimal
        Dim varPrecio As Decimal = 0.0
        Dim vImporte As Decimal

        'Evaluamos que tengas cantidad
        Decimal.TryParse(Cantidad.Text, varCant)

        'Evaluamos inluyendo el signo de moneda
        Decimal.TryParse(Precio.Text, System.Globalization.NumberStyles.Currency, Nothing, varPrecio)

        vImporte = Decimal.Multiply(varCant, varPrecio)

        Importe.Text = vImporte.ToString("C2")
    End Sub

    Private Sub DGVArticulos_CellContentDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGVArticulos.CellContentDoubleClick
        Try
            Linea.Text = DGVArticulos.CurrentRow.Cells("Linea").Value
            Codigo.Text = DGVArticulos.CurrentRow.Cells("Codigo").Value
            Descripcion.Text = DGVArticulos.CurrentRow.Cells("Descripcion").Value
            Udm.Text = DGVArticulos.CurrentRow.Cells("UDM").Value
            Cantidad.Text = DGVArticulos.CurrentRow.Cells("Cantidad").Value
            ' The price is loaded already in currency form, matching what Leave would produce.
            Precio.Text = FormatCurrency(CDbl(DGVArticulos.CurrentRow.Cells("Precio").Value))
            Importe.Text = FormatCurrency(CDbl(DGVArticulos.CurrentRow.Cells("Importe").Value))

            EditoRegSKU = True

        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    Private Sub btnDelReg_Click(sender As Object, e As EventArgs) Handles btnDelReg.Click
        If Linea.Text = Nothing Or IsDBNull(Linea.Text) Or Linea.Text = "" Then
            MsgBox("Atención! Cargue una partida para eliminar.", MsgBoxStyle.Information, "Mensaje del Sistema")
            Exit Sub
        End If

        Dim Resp = MsgBox("Seguro(a) de eliminar la partida actual?", vbYesNo, "Mensaje del Sistema")
        If Resp = vbYes Then

            Dim SqlDelDet As String

            SqlDelDet = "DELETE FROM SKUDetalle WHERE NoRegSKU=@NoRegSKU AND Linea=@Linea"

            Try
                Dim cn As New SqlClient.SqlConnection(cstring)
                Dim cmd As New SqlClient.SqlCommand(SqlDelDet, cn)

                cn.Open()

                cmd.Parameters.AddWithValue("@NoRegSKU", NoReg.Text)
                cmd.Parameters.AddWithValue("@Linea", Linea.Text)

                cmd.ExecuteNonQuery()

                cn.Close()

                MsgBox("Atención! Partida eliminada exitosamente.", MsgBoxStyle.Information, "Mensaje del Sistema")

                CargarDGVDatos()

                ReEnumeraLineas()
                CargarDGVDatos()

                LimpiarDet()
                ' Totals are recomputed at 0% VAT after a line is removed.
                btnSubTotal.PerformClick()
                EditRegOCP = False

            Catch ex As Exception
                MsgBox(ex.ToString)
            End Try

        End If

    End Sub

    Sub ReEnumeraLineas()
        Dim nuevo As Integer = 0
        'Capturamos de variables el número de registro master y el id de la partida
        Dim NoReg As String = Id.Text
        'Id de la partida
        Dim IdPartida As String = ""
        For Each ROW As DataGridViewRow In DGVArticulos.Rows
            nuevo += 1
            ' Rows are identified by their own Id, since Linea is the value being rewritten.
            IdPartida = ROW.Cells("Id").Value

            ActualizaLineaDetalle(nuevo, NoReg, IdPartida)
        Next
    End Sub

    Sub ActualizaLineadetalle(NoLin As Integer, NoReg As String, Id As String)
        Try
            Using cn As New SqlClient.SqlConnection(cstring)
                ' Both IdSKU and Id are matched, so only the one line of this SKU changes.
                Dim SqlLin As String = "UPDATE SKUDetalle SET Linea = @Linea WHERE IdSKU = @IdSKU And Id = @Id"
                Dim cmd As New SqlClient.SqlCommand(SqlLin, cn)

                cn.Open()

                cmd.Parameters.AddWithValue("@Linea", NoLin)
                cmd.Parameters.AddWithValue("@IdSKU", NoReg)
                cmd.Parameters.AddWithValue("@Id", Id)

                cmd.ExecuteNonQuery()

                cn.Close()

            End Using
        Catch ex As Exception
            ' An error is shown for this line and the loop goes on with the next one.
            MsgBox(ex.Message)
        End Try
    End Sub

    Sub LimpiarDet()
        Dim Ctrl As TextBox

        For Each Ctrl In {Linea, Codigo, Descripcion, Udm, Cantidad, Precio, Importe}
            Ctrl.Text = ""
        Next
    End Sub

    Private Sub btnSubTotal_Click(sender As Object, e As EventArgs) Handles btnSubTotal.Click
        TotalizaPedido()
        ' The subtotal button gives the same result as 0% VAT: no VAT, total equals subtotal.
        PrcIva.Text = 0
        Iva.Text = "0.00"
        Total.Text = SubTotal.Text
        CalculaPresupuesto()
    End Sub

    Private Sub btnIva0_Click(sender As Object, e As EventArgs) Handles btnIva0.Click
        TotalizaPedido()
        PrcIva.Text = 0
        Iva.Text = "0.00"
        Total.Text = SubTotal.Text
        CalculaPresupuesto()
    End Sub

    Private Sub BtnIva8_Click(sender As Object, e As EventArgs) Handles BtnIva8.Click
        Dim Importe As Double
        Dim IvaLoc, TotalLoc As Double

        ' The subtotal is recomputed from the grid first, so VAT uses the current lines.
        TotalizaPedido()
        ' For example, a subtotal of $1,000.00 gives VAT $80.00 and a total of $1,080.00.
        PrcIva.Text = 0.08
        Importe = SubTotal.Text
        IvaLoc = Importe * 0.08
        TotalLoc = Importe + IvaLoc
        Iva.Text = IvaLoc.ToString("c2")
        Total.Text = TotalLoc.ToString("c2")
        CalculaPresupuesto()
    End Sub

    Private Sub btnIva16_Click(sender As Object, e As EventArgs) Handles btnIva16.Click
        Dim Importe As Double
        Dim IvaLoc, TotalLoc As Double

        TotalizaPedido()
        ' For example, a subtotal of $1,000.00 gives VAT $160.00 and a total of $1,160.00.
        PrcIva.Text = 0.16
        Importe = SubTotal.Text
        IvaLoc = Importe * 0.16
        TotalLoc = Importe + IvaLoc
        Iva.Text = IvaLoc.ToString("c2")
        Total.Text = TotalLoc.ToString("c2")
        CalculaPresupuesto()
    End Sub

    Sub TotalizaPedido()
        Dim Subt As Decimal = 0.0

        For Each fila As DataGridViewRow In DGVArticulos.Rows
            ' The grid's blank new-entry row and empty cells are skipped. An empty grid gives
            ' $0.00.
            If Not fila.IsNewRow AndAlso fila.Cells("Importe").Value IsNot Nothing Then
                Subt += Convert.ToDecimal(fila.Cells("Importe").Value)
            End If
        Next

        ' The subtotal is shown in currency form, which the VAT buttons read back.
        SubTotal.Text = Subt.ToString("C2")
    End Sub
End Class
