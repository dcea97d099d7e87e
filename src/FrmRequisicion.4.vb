Imports System.Data.SqlClient


Partial Public Class FrmRequisicion
    Inherits System.Windows.Forms.Form

    Public Sub CargarNP()
        If Codigo.Text Is Nothing Or IsDBNull(Codigo.Text) Or Codigo.Text = "" Then
        Else
            Linea.Text = DMaxCriterio("Linea", "ReqDet", "NoReq=" & NoReq.Text) + 1
            ' Single quotes are doubled so that codes containing an apostrophe still match inside
            ' the literal.
            Descripcion.Text = DLookup("Descripcion", "Articulos", "Codigo='" & Codigo.Text.Replace("'", "''") & "'")
            ' Quantity starts at 1, so Importe first equals the unit price.
            Cantidad.Text = 1
            Precio.Text = FormatCurrency(DLookup("PrecioC", "Articulos", "Codigo='" & Codigo.Text.Replace("'", "''") & "'"), 2)
            Udm.Text = DLookup("UDM", "Articulos", "Codigo='" & Codigo.Text.Replace("'", "''") & "'")
            Importe.Text = FormatCurrency(Precio.Text * Cantidad.Text, 2)
            PrioridadLin.Text = Prioridad.Text
            Cantidad.Focus()
            Cantidad.SelectAll()
        End If
    End Sub
    Private Sub Descripcion_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Descripcion.KeyDown
        'Teniendo la descripcion busca el codigo
        If e.KeyCode = Keys.Enter Then
            ' Both Enter and leaving the field call CargarDES, so the lookup can run twice. Each
            ' run resets Cantidad to 1 and recomputes Linea.
            CargarDES()
        End If
    End Sub
    Private Sub Descripcion_Validated(ByVal sender As Object, ByVal e As EventArgs) Handles Descripcion.Validated
        CargarDES()
    End Sub
    Public Sub CargarDES()
        If Descripcion.Text Is Nothing Or IsDBNull(Descripcion.Text) Or Descripcion.Text = "" Then
        Else
            Linea.Text = DMaxCriterio("Linea", "ReqDet", "NoReq=" & NoReq.Text) + 1
            Codigo.Text = DLookup("Codigo", "Articulos", "Descripcion='" & Descripcion.Text.Replace("'", "''") & "'")
            Cantidad.Text = 1
            Precio.Text = FormatCurrency(DLookup("PrecioC", "Articulos", "Descripcion='" & Descripcion.Text.Replace("'", "''") & "'"), 2)
            Udm.Text = DLookup("UDM", "Articulos", "Descripcion='" & Descripcion.Text.Replace("'", "''") & "'")
            Importe.Text = FormatCurrency(Precio.Text * Cantidad.Text, 2)
            PrioridadLin.Text = Prioridad.Text
            Cantidad.Focus()
            Cantidad.SelectAll()
        End If
    End Sub
    Private Sub Cantidad_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles Cantidad.KeyPress
        NumConFrac(sender, e)
    End Sub
    Private Sub Cantidad_Validated(sender As Object, e As EventArgs) Handles Cantidad.Validated
        CalcularImporte()
        Precio.Focus()
    End Sub
    Private Sub Cantidad_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Cantidad.KeyDown
        If e.KeyCode = Keys.Enter Then
            CalcularImporte()
            Precio.Focus()
        End If
    End Sub
    Private Sub Precio_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles Precio.KeyPress
        NumConFrac(sender, e)
    End Sub

    Private Sub Precio_Validated(sender As Object, e As EventArgs) Handles Precio.Validated
        CalcularImporte()
        btnAdd.Focus()
    End Sub

    Private Sub Precio_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Precio.KeyDown
        If e.KeyCode = Keys.Enter Then
            CalcularImporte()
            btnAdd.Focus()
        End If
    End Sub
    Private Sub Precio_Leave(sender As Object, e As EventArgs) Handles Precio.Leave
        Dim precioDecimal As Decimal
        ' This uses the default number style, so it relies on Precio_Enter having already removed
        ' the currency symbol. Text that still carries a symbol, or does not parse at all, ends as
        ' 0.00.
        If Decimal.TryParse(Precio.Text, precioDecimal) Then
            ' Formatea el TextBox a formato de moneda
            Precio.Text = precioDecimal.ToString("C2")
        Else
            Precio.Text = 0.0D.ToString("C2")
        End If
    End Sub
    Private Sub Precio_Enter(sender As Object, e As EventArgs) Handles Precio.Enter
        Dim precioDecimal As Decimal
        ' Intenta convertir el texto a un valor decimal
        If Decimal.TryParse(Precio.Text, Globalization.NumberStyles.Currency, Nothing, precioDecimal) Then
            ' Si se puede convertir, vuelve a mostrar el valor sin formato de moneda al entrar en edición
            Precio.Text = precioDecimal.ToString("N2")
        End If
    End Sub
    Private Sub CalcularImporte()
        ' Obtener los valores de cantidad y precio desde los controles
        Dim valCantidad As Decimal = 0D
        Dim valPrecio As Decimal = 0D
        Decimal.TryParse(Cantidad.Text, valCantidad)
        ' Leave runs before Validated and reformats Precio as currency, so the price is parsed
        ' with the Currency style here. For example, a Cantidad of 3 and a Precio of "$12.50" give
        ' 37.50. Any text that does not parse counts as 0, which makes the amount 0.00.
        Decimal.TryParse(Precio.Text, Globalization.NumberStyles.Currency, Nothing, valPrecio)

        ' Calcular el importe
        Dim valImporte As Decimal = valCantidad * valPrecio

        ' Mostrar el importe en el control correspondiente
        Importe.Text = valImporte.ToString("C2")
    End Sub
    Private Sub btnAdd_Click(sender As Object, e As EventArgs) Handles btnAdd.Click
        Dim NoF As Object() ' Define los Obligatorios
        NoF = {Codigo, Descripcion, Udm, PrioridadLin, Cantidad, Precio, TipoMov, NoSKU}
        ' The loop stops at the first empty field. The message shows the control's Tag, so each
        ' required control needs a readable Tag.
        For Each f As Control In NoF
            If f.Text Is Nothing Or IsDBNull(f.Text) Or f.Text = "" Then
                MsgBox("Atención! El campo " & f.Tag & " es obligatorio.", vbInformation, "Mensaje del Sistema")
                Exit Sub
            End If
        Next
        Dim Inserta As String = ""
        If GlobalVariables.EditRegReq = False Then
            Inserta = "INSERT INTO ReqDet (IdReq, NoReq, Linea, Codigo, Descripcion, UDM, Cantidad, Precio, Importe, Prioridad, TipoMov) 
                  VALUES (@IdReq, @NoReq, @Linea, @Codigo, @Descripcion, @UDM, @Cantidad, @Precio, @Importe, @Prioridad, @TipoMov)"
        ElseIf GlobalVariables.EditRegReq = True Then
            ' The update is keyed on Linea and NoReq, so Linea must still hold the number loaded
            ' from the grid row. Editing Linea by hand would target a different line.
            Inserta = "UPDATE ReqDet SET IdReq=@IdReq, NoReq=@NoReq, Codigo=@Codigo, Descripcion=@Descripcion, UDM=@UDM, Cantidad=@Cantidad, 
                  Precio=@Precio, Importe=@Importe, Prioridad=@Prioridad, TipoMov=@TipoMov WHERE Linea=@Linea AND NoReq=@NoReq"
        End If

        Try
            Dim con As New SqlConnection(GlobalVariables.cstring)
            Dim cmd As New SqlCommand(Inserta, con)
            con.Open()
            cmd.Parameters.AddWithValue("@IdReq", Id.Text)
            cmd.Parameters.AddWithValue("@NoReq", NoReq.Text)
            cmd.Parameters.AddWithValue("@Linea", Linea.Text)
            cmd.Parameters.AddWithValue("@Codigo", Codigo.Text)
            cmd.Parameters.AddWithValue("@Descripcion", Descripcion.Text)
            cmd.Parameters.AddWithValue("@UDM", Udm.Text)
            cmd.Parameters.AddWithValue("@Cantidad", Cantidad.Text)
            ' Precio and Importe hold currency-formatted text, so CDbl has to read them back as
            ' numbers.
            cmd.Parameters.AddWithValue("@Precio", CDbl(Precio.Text))
            cmd.Parameters.AddWithValue("@Importe", CDbl(Importe.Text))
            cmd.Parameters.AddWithValue("@Prioridad", PrioridadLin.Text)
            cmd.Parameters.AddWithValue("@TipoMov", TipoMov.Text)
            cmd.ExecuteNonQuery()
            con.Close()

            ' The grid must be reloaded before BtnSum, because TotalizaReq sums the grid rows, not
            ' the database. BtnSum also sets VAT back to 0, so a VAT rate has to be chosen again
            ' after every add.
            CargarDGVDatos() ' Cargamos los datos en el control DataGridView
            GlobalVariables.EditRegReq = False
            BtnSum.PerformClick()
            LimpiarDet()
        Catch ex As Exception
            MsgBox(ex.ToString) ' Ocurrió un error al actualizar los datos
        End Try

    End Sub

    ''' <summary>
    ''' This is the same as btnIva0 except that Iva shows "0" instead of "0.00".
    ''' </summary>
    Private Sub BtnSum_Click(sender As Object, e As EventArgs) Handles BtnSum.Click
        TotalizaReq()
        PrcIva.Text = 0
        Iva.Text = 0
        Total.Text = SubTotal.Text
        ApruebaSKU()

    End Sub

    Private Sub btnIva0_Click(sender As Object, e As EventArgs) Handles btnIva0.Click
        TotalizaReq()
        PrcIva.Text = 0
        Iva.Text = "0.00"
        Total.Text = SubTotal.Text
        ApruebaSKU()

    End Sub

    Private Sub BtnIva8_Click(sender As Object, e As EventArgs) Handles BtnIva8.Click

        TotalizaReq()
        ' PrcIva holds the rate as a fraction, not a percentage. For example, a subtotal of
        ' 1,000.00 gives IVA 80.00 and a total of 1,080.00.
        PrcIva.Text = 0.08 ' IVA deseado
        Dim SubTotalVal As Double = SubTotal.Text ' Convierte el valor del SubTotal a número decimal
        Dim calcIVA As Double = SubTotalVal * 0.08 ' Se calcula el IVA
        Dim calcTotal As Double = SubTotalVal + calcIVA
        Iva.Text = calcIVA.ToString("c2")
        Total.Text = calcTotal.ToString("c2")
        ApruebaSKU()

    End Sub

    Private Sub btnIva16_Click(sender As Object, e As EventArgs) Handles btnIva16.Click

        TotalizaReq()
        ' For example, a subtotal of 1,000.00 gives IVA 160.00 and a total of 1,160.00.
        PrcIva.Text = 0.16 ' IVA deseado
        Dim SubTotalVal As Double = SubTotal.Text ' Convierte el valor del SubTotal a número decimal
        Dim calcIVA As Double = SubTotalVal * 0.16 ' Se calcula el IVA
        Dim calcTotal As Double = SubTotalVal + calcIVA
        Iva.Text = calcIVA.ToString("c2")
        Total.Text = calcTotal.ToString("c2")
        ApruebaSKU()

    End Sub

    Sub TotalizaReq()
        Dim Total As Double = 0
        For Each row As DataGridViewRow In DGVDatos.Rows
            ' Val stops at the first character it cannot read, so Importe cells must hold plain
            ' numbers. A cell holding "1,250.00" would add only 1. The local Total hides the Total
            ' textbox inside this method.
            Total += Val(row.Cells("Importe").Value)
        Next
        SubTotal.Text = Total.ToString("C2")
    End Sub

    Private Sub btnDel_Click(sender As Object, e As EventArgs) Handles btnDel.Click
        If Linea.Text Is Nothing Or IsDBNull(Linea.Text) Or Linea.Text = "" Then
            MsgBox("Atención! Cargue una partida para eliminar.", vbInformation, "Mensaje del Sistema")
        Else
            If MsgBox("Seguro(a) de eliminar la partida actual?", vbYesNo, "Mensaje del Sistema") = vbYes Then
                ' Creamos la instrucción SQL para eliminar el registro
                Dim sql As String = "DELETE FROM ReqDet WHERE NoReq=@NoReq AND Linea=@Linea"
                Try
                    ' Ejecutamos la instrucción SQL
                    Dim con As New SqlConnection(GlobalVariables.cstring)
                    Dim cmd As New SqlCommand(sql, con)
                    con.Open()
                    cmd.Parameters.AddWithValue("@NoReq", NoReq.Text)
                    cmd.Parameters.AddWithValue("@Linea", Linea.Text)
                    cmd.ExecuteNonQuery()
                    con.Close()
                    MsgBox("Atención! Partida eliminada exitosamente.", vbInformation, "Mensaje del Sistema") ' Mostramos un mensaje de confirmación
                    CargarDGVDatos() ' Cargamos los datos en el control DataGridView
                    ReEnumeraLineas() ' Función para reenumerar los renglones
                    CargarDGVDatos() ' Cargamos los datos en el control DataGridView
                    LimpiarDet()
                    BtnSum.PerformClick()
                    GlobalVariables.EditRegReq = False
                Catch ex As Exception
                    MsgBox(ex.ToString) ' Ocurrió un error al eliminar el registro
                End Try
            End If
        End If
    End Sub

    Sub ReEnumeraLineas()
        Dim cont As Integer = 0
        Dim CVar As String = Id.Text
        Dim Var2 As String = ""

        ' Lines become 1..n in the grid's current display order. Each row is updated on its own
        ' connection, so a failure on one row shows its message and the loop goes on with the
        ' next.
        For Each row As DataGridViewRow In DGVDatos.Rows
            cont += 1
            Var2 = row.Cells("Id").Value 'Variable para extraer el ID y generar diferenciar de la clave
            ActualizaLineadetalle(cont, CVar, Var2) 'Envia la instrucción para actualizar la linea actual y nueva

        Next
    End Sub
    Sub ActualizaLineadetalle(ByVal NoLin As Integer, ByVal NoReg As String, ByVal Id As String)
        Try
            Using cnn As New SqlConnection(GlobalVariables.cstring)
                ' This matches on IdReq (Id.Text), while the delete above matches on NoReq. The
                ' parameter Id hides the Id control inside this method.
                Dim sql As String = "UPDATE ReqDet SET Linea = @Linea WHERE IdReq = @IdReq And Id = @Id"
                Dim cmd As New SqlCommand(sql, cnn)

                cnn.Open()
                cmd.Parameters.AddWithValue("@Linea", NoLin)
                cmd.Parameters.AddWithValue("@IdReq", NoReg)
                cmd.Parameters.AddWithValue("@Id", Id)
                cmd.ExecuteNonQuery()
                cnn.Close()
            End Using
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Sub LimpiarDet()
        Dim VarCtrol As Object() ' Define los Obligatorios
        VarCtrol = {Linea, Codigo, Descripcion, Udm, PrioridadLin, Cantidad, Precio, Importe, TipoMov}
        ' Clearing Linea is what marks "no line loaded" for btnDel. NoSKU is not cleared, so it
        ' carries over to the next line.
        For Each f As Control In VarCtrol
            f.Text = ""
        Next
    End Sub


    Private Sub DGVDatosDatos_CellContentDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGVDatos.CellContentDoubleClick

        Try
            Linea.Text = DGVDatos.CurrentRow.Cells("Linea").Value
            Codigo.Text = DGVDatos.CurrentRow.Cells("Codigo").Value
            Descripcion.Text = DGVDatos.CurrentRow.Cells("Descripcion").Value
            Udm.Text = DGVDatos.CurrentRow.Cells("UDM").Value
            PrioridadLin.Text = DGVDatos.CurrentRow.Cells("Prioridad").Value
            Cantidad.Text = DGVDatos.CurrentRow.Cells("Cantidad").Value
            Precio.Text = FormatCurrency(CDbl(DGVDatos.CurrentRow.Cells("Precio").Value))
            Importe.Text = FormatCurrency(CDbl(DGVDatos.CurrentRow.Cells("Importe").Value))
            TipoMov.Text = DGVDatos.CurrentRow.Cells("TipoMov").Value

            ' This puts the form in edit mode, so the next Add updates this line instead of
            ' inserting a new one.
            GlobalVariables.EditRegReq = True


        Catch ex As Exception
            MsgBox(ex.ToString) ' Ocurrió un error al actualizar los datos
        End Try

    End Sub


    Private Sub CboBusReq_KeyDown(sender As Object, e As KeyEventArgs) Handles CboBusReq.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' The text before the first "-" must be an integer, otherwise CInt throws.
            Dim Var As String = CStr(CInt((Me.CboBusReq.Text).Split("-")(0)))
            CargaForm(Var)
        End If
    End Sub

    Private Sub CboBusReq_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles CboBusReq.SelectionChangeCommitted
        Dim Var As String = CStr(CInt((Me.CboBusReq.Text).Split("-")(0)))
        CargaForm(Var)
    End Sub

    Sub CargaForm(ByVal VarNumeroReq As Integer)
        ' Once access has been granted, PassReg skips the dialog for later loads on this form.
        ' VarClaveOK is read only after the dialog closes.
        If PassReg = False Then
            GlobalVariables.VarOpcion = "Requisiciones"
            FrmAcceso.ShowDialog()
        Else
            GlobalVariables.VarClaveOK = True
        End If
        If GlobalVariables.VarClaveOK = True Then
            PassReg = True
            Dim cnn As New SqlConnection(GlobalVariables.cstring)
            ' VarNumeroReq is an Integer, so only digits are concatenated into the query.
            Dim sql As String = "SELECT * FROM Req WHERE NoReq=" & VarNumeroReq
            Try
                Dim cmd As New SqlCommand(sql, cnn)
                cnn.Open()
                Dim dr As SqlDataReader = cmd.ExecuteReader
                ' When no row matches, every field keeps the values of the requisition shown
                ' before.
                If dr.HasRows Then
                    dr.Read()
                    ' A NULL column cannot be assigned to Text, so a single NULL throws. The
                    ' exception ends the load partway, with the fields filled so far kept.
                    Id.Text = dr("Id")
                    Capturo.Text = dr("Capturo")
                    NoReq.Text = dr("NoReq")
                    Estatus.Text = dr("Estatus")
                    Fecha.Value = dr("Fecha")
                    Proveedor.Text = dr("Proveedor")
                    Solicitante.Text = dr("Solicitante")
                    Depto.Text = dr("Depto")
                    TipoReq.Text = dr("TipoReq")
                    CargoA.Text = dr("CargoA")
                    NoSKU.Text = dr("NoSKU")
                    Prioridad.Text = dr("Prioridad")
                    NoOC.Text = dr("NoOC")
                    FechaOC.Text = dr("FechaOC")
                    EstatusOC.Text = dr("EstatusOC")
                    NoRecep.Text = dr("NoRecep")
                    FechaRecep.Text = dr("FechaRecep")
                    DiasTrans.Text = dr("DiasTrans")
                    Moneda.Text = dr("Moneda")
                    PrcIva.Text = dr("PrcIva")
                    SubTotal.Text = FormatCurrency(dr("SubTotal"), 2)
                    Iva.Text = FormatCurrency(dr("Iva"), 2)
                    Total.Text = FormatCurrency(dr("Total"), 2)
                    Notas.Text = dr("Notas")
                    NombrePre.Text = dr("NombrePre")
                    CboPre.Text = dr("CboPre")
                    MotivoPre.Text = dr("MotivoPre")
                    NombreAut.Text = dr("NombreAut")
                    CboAut.Text = dr("CboAut")
                    MotivoAut.Text = dr("MotivoAut")
                    Presupuesto.Text = FormatCurrency(dr("Presupuesto"), 2)
                    Disponible.Text = FormatCurrency(dr("Disponible"), 2)
                    Cliente.Text = dr("Cliente")
                    AprobSKU.Text = dr("AprobSKU")
                    MonedaSKU.Text = dr("MonedaSKU")
                    TC.Text = dr("TC")

                    CargarDGVDatos() ' Cargamos los datos en el control DataGridView
                    ' Any status other than PENDIENTE disables saving and deleting. Printing and
                    ' duplicating stay available in both cases.
                    If Estatus.Text <> "PENDIENTE" Then
                        BtnEliminar.Enabled = False
                        BtnGrabar.Enabled = False
                        btnImprimir.Enabled = True
                        BtnDuplicar.Enabled = True
                        BloquearOC(True)
                    Else
                        BtnEliminar.Enabled = True
                        BtnGrabar.Enabled = True
                        btnImprimir.Enabled = True
                        BtnDuplicar.Enabled = True
                        BloquearOC(False)
                    End If
                End If
                dr.Close()
                cmd.Dispose()
                cnn.Close()

                VarActivoCorreo = False

            Catch ex As Exception
                MsgBox(ex.ToString, MsgBoxStyle.Critical)
            End Try
        Else
            MsgBox("Contraseña incorrecta o usuario no autorizado", vbInformation, "Mensaje del Sistema")
        End If
    End Sub

    Private Sub Proveedor_Validated(sender As Object, e As EventArgs) Handles Proveedor.Validated
    End Sub

    Private Sub Proveedor_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Proveedor.KeyDown
    End Sub


    Private Sub NoSKU_DropDown(sender As Object, e As EventArgs) Handles NoSKU.DropDown
    End Sub

    Private Sub NoSKU_Validated(sender As Object, e As EventArgs) Handles NoSKU.Validated
        Dim VarPPTO As Double = DLookupNum("Presupuesto", "SKUMaster", "NoSKU='" & NoSKU.Text.Replace("'", "''") & "'")
        Dim VarDISP As Double = DLookupNum("Disponible", "SKUMaster", "NoSKU='" & NoSKU.Text.Replace("'", "''") & "'")
        Dim VarMonSKU As String = DLookup("MonedaSKU", "SKUMaster", "NoSKU='" & NoSKU.Text.Replace("'", "''") & "'")
        Cliente.Text = DLookup("Cliente", "SKUMaster", "NoSKU='" & NoSKU.Text.Replace("'", "''") & "'")
        Presupuesto.Text = VarPPTO.ToString("C2")
        Disponible.Text = VarDISP.ToString("C2")
        ' Only these two exact texts are mapped. Any other currency value leaves MonedaSKU
        ' unchanged.
        If VarMonSKU = "PESOS - MXN" Then
            MonedaSKU.Text = "MXN"
        ElseIf VarMonSKU = "DOLAR - USD" Then
            MonedaSKU.Text = "USD"
        End If
    End Sub

    Private Sub NoSKU_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles NoSKU.KeyDown
        If (e.KeyCode = Keys.Enter) Then
            Dim VarPPTO As Double = DLookupNum("Presupuesto", "SKUMaster", "NoSKU='" & NoSKU.Text.Replace("'", "''") & "'")
            Dim VarDISP As Double = DLookupNum("Disponible", "SKUMaster", "NoSKU='" & NoSKU.Text.Replace("'", "''") & "'")
            Dim VarMonSKU As String = DLookup("MonedaSKU", "SKUMaster", "NoSKU='" & NoSKU.Text.Replace("'", "''") & "'")
            Cliente.Text = DLookup("Cliente", "SKUMaster", "NoSKU='" & NoSKU.Text.Replace("'", "''") & "'")
            Presupuesto.Text = VarPPTO.ToString("C2")
            Disponible.Text = VarDISP.ToString("C2")
            If VarMonSKU = "PESOS - MXN" Then
                MonedaSKU.Text = "MXN"
            ElseIf VarMonSKU = "DOLAR - USD" Then
                MonedaSKU.Text = "USD"
            End If
        End If
    End Sub

    Private Sub Solicitante_KeyDown(sender As Object, e As KeyEventArgs) Handles Solicitante.KeyDown
        If (Solicitante.Text Is Nothing Or IsDBNull(Solicitante.Text) Or Solicitante.Text = "") Then
        Else
            If e.KeyCode = Keys.Enter Then
                Dim Variable As String = CStr(Me.Solicitante.Text)
                Dim SplitVariable As String()
                ' The text is split as "Name-Dept", and only the first two parts are kept. Running
                ' this again on text that has already been split leaves Solicitante as it is.
                SplitVariable = Variable.Split("-")
                Solicitante.Text = CStr(SplitVariable(0))
                If SplitVariable.Length > 1 Then
                    Depto.Text = CStr(SplitVariable(1))
                End If
            End If
        End If
    End Sub

    Private Sub Solicitante_Validated(sender As Object, e As EventArgs) Handles Solicitante.Validated
        If (Solicitante.Text Is Nothing Or IsDBNull(Solicitante.Text) Or Solicitante.Text = "") Then
        Else
            Dim Variable As String = CStr(Me.Solicitante.Text)
            Dim SplitVariable As String()
            SplitVariable = Variable.Split("-")
            Solicitante.Text = CStr(SplitVariable(0))
            If SplitVariable.Length > 1 Then
                Depto.Text = CStr(SplitVariable(1))
            End If
        End If
    End Sub

    Private Sub CargoA_Validated(sender As Object, e As EventArgs) Handles CargoA.Validated
        NoSKU.Focus()
    End Sub

    Private Sub CargoA_KeyDown(sender As Object, e As KeyEventArgs) Handles CargoA.KeyDown
        If e.KeyCode = Keys.Enter Then
            NoSKU.Focus()
        End If
    End Sub

End Class
