Partial Public Class frmPedidos
    Inherits Form

    Public Sub LLenarComboLocal(cb As ComboBox, tblname As String, Campo1 As String, campo2 As String, drop As Boolean)
        '***********************************************************************************************************************************
        '
        'LLena un combo con un solo campo de la tabla a partir de un campo_
        '
        'PARAMETROS: 
        'cb es el combo a llenar.
        'tblname es la tabla donde está el campo a llenar
        'Campo1 donde se guardan en la BD los datos de cada registro del combo
        'campo2 Cadena con lo que se va a mostrar del campo en el combo con lo que se va a mostrar
        'drop su se va a expandir el combo al decidir llenarlo o no
        '
        '**************************************************************************************************************************************
        Dim sqlCobText As String
        Dim cnx As New SqlClient.SqlConnection(cstring)
        cnx.Open()

        ' Columns are aliased c1 and c2 so the combo bindings below use fixed names whatever the
        ' source columns are called.
        sqlCobText = "SELECT " & Campo1 & " as c1, " & campo2 & " as c2  FROM " & tblname
        Dim cmdo As New SqlClient.SqlCommand
        cmdo.CommandText = sqlCobText
        cmdo.CommandType = CommandType.Text
        cmdo.Connection = cnx
        Dim dta As New SqlClient.SqlDataAdapter(cmdo)
        Dim ds As New DataSet
        dta.Fill(ds)
        cnx.Close()
        cb.DataSource = ds.Tables(0)
        cb.DisplayMember = "c2"
        ' SelectedValue is the displayed text, not Campo1.
        cb.ValueMember = "c2"
        ' Binding selects the first row; -1 leaves the combo empty until the user picks.
        cb.SelectedIndex = -1
        cb.DroppedDown = drop
    End Sub

    Private Sub btnCatMetodo_Click(sender As Object, e As EventArgs) Handles btnCatMetodo.Click
        AbrirCatalogoUniversal("CatMetodoEnv", "Método de Envío", "Orden de Compra", MetodoEnv, "Concepto")
    End Sub
    ''' <summary>
    ''' Everything is configured before ShowDialog, which blocks until the catalog closes.
    ''' </summary>
    Public Sub AbrirCatalogoUniversal(Tabla As String, Titulo As String, NombreForm As String, Combo As ComboBox, CampoFill As String)
        VarNombreForm = NombreForm
        FrmCatUniversalResponsive.tblname(Tabla)
        FrmCatUniversalResponsive.CargarDGV1()
        FrmCatUniversalResponsive.cboSet(Combo)
        FrmCatUniversalResponsive.setTitulo(Titulo)
        FrmCatUniversalResponsive.CampoALlenar(CampoFill)
        FrmCatUniversalResponsive.ShowDialog()
    End Sub

    Private Sub btnMail_Click(sender As Object, e As EventArgs) Handles btnMail.Click
        'Se debe garantizar que ya existe un numero de Pedido, es decir que la Orden de Compra ya debe estar grabada y no solo abierta
        If NoPedido.Text Is Nothing Or IsDBNull(NoPedido.Text) = True Or NoPedido.Text = "" Then
            MsgBox("Atención! No existe Orden de Compra cargada para enviar. Por favor carge una para continuar.", MsgBoxStyle.Information, "Mensaje del Sistema")
            Exit Sub
        End If

        ''AQUI DETERMINAMOS EL FORMATO QUE USAREMOS PARA ENVIAR LA ORDEN
        If DireccionEnv.Text.ToUpper.Contains("FENLEVEX - MEXICO") = True Then
            VarFormatoReporte = "MEXICO"
        ElseIf DireccionEnv.Text.ToUpper.Contains("FENLEVEX - USA") = True Then
            VarFormatoReporte = "USA"
        Else
            MsgBox("Atención! No Existe un formato de Orden de Compra para esta dirección de envio",
                    vbInformation + vbOKOnly,
                   "Mensaje del sistema")
            Exit Sub
        End If
        VarComprador = EnviarA.Text
        VarNombreForm = "Orden de Compra"
        varTipoReporte = "ORDEN DE COMPRA"
        'Construimos el Reporte en PDF
        NoOCP = CInt(Me.NoPedido.Text)
        VarNombreProv = Me.Proveedor.Text
        Dim _FrmReporte2 As New FrmRepUniVCom
        _FrmReporte2.lblEncabezado.Text = "Reporte: Orden de Compra"
        _FrmReporte2.Text = "Reporte: Orden de Compra"
        ' Show followed by Hide runs the form's Load and creates its controls without leaving it
        ' on screen, before CreaPDFOC is called.
        _FrmReporte2.Show()
        _FrmReporte2.Hide()
        _FrmReporte2.CreaPDFOC()
        _FrmReporte2.Close()

        'Esta parte corresponde al proceso de envio de correo electrónico.
        'Extraemos el correo electrónico del proveedor
        Dim CorreoProv1 As String = DLookup("email1", "proveedores", "razonsoc = '" & Proveedor.Text.Replace("'", "''") & "'")
        Dim CorreoProv2 As String = DLookup("email2", "proveedores", "razonsoc = '" & Proveedor.Text.Replace("'", "''") & "'")
        BuzonCompleto = ""
        ' Recipients are joined with a comma: email1 a@x and email2 b@x give "a@x, b@x".
        If CorreoProv1 <> "" Then
            BuzonCompleto = CorreoProv1
        End If
        If CorreoProv2 <> "" Then
            BuzonCompleto = CorreoProv1 & ", " & CorreoProv2
        End If

        ' Show and Hide make sure the mail form's controls exist; the fields are then cleared so
        ' text from an earlier send does not carry over.
        frmMail.Show()
        frmMail.Hide()
        frmMail.Para.Text = "" 'Este control es para la dirección de e-mail proveniente de un combo con autollenado
        frmMail.Asunto.Text = ""
        frmMail.Adjunto1.Text = ""
        frmMail.Mensaje.Text = ""

        frmMail.Para.Text = BuzonCompleto
        'Formamos el resto de los textos
        Dim NomProvecho() As String
        ' Only the first word of the supplier name is used: order 125 for "ACME Industrial" gives
        ' the attachment C:\LORDEREL\PDFs\OrdenC-125ACME.pdf.
        NomProvecho = Proveedor.Text.Split(" ")
        frmMail.Asunto.Text = "Orden de Compra No.: " & NoPedido.Text & NomProvecho(0) & " - de FENLEVEX"
        frmMail.Adjunto1.Text = "C:\LORDEREL\PDFs\OrdenC-" & NoPedido.Text & NomProvecho(0) & ".pdf"

        Dim CuerpoMail As String = "Buen dia estimado proveedor, adjunto al presente Orden de Compra. " & vbCrLf
        CuerpoMail += vbCrLf & vbCrLf
        CuerpoMail += "Depto. de Compras" & vbCrLf
        CuerpoMail += "FENLEVEX S DE RL DE CV" & vbCrLf
        CuerpoMail += "Tel. oficina: 555 010 0100 y 555 010 0101" & vbCrLf & vbCrLf
        CuerpoMail += "PD. Por favor responda este correo a la cuenta de: compras@empresa.example, si no puede ver este documento adjunto favor de bajar el Acrobat Reader"

        frmMail.Mensaje.Text = CuerpoMail
        ' ShowDialog blocks until the mail form closes, so VarEmailEstatus below reflects that
        ' send.
        frmMail.ShowDialog()
        'Realmente se enviada un mail?
        If VarEmailEstatus = True Then 'El mail se envió satisfactoriamente
            ' Status changes only when the mail form reports success; CStr(CInt()) puts only
            ' digits into the SQL text.
            QryInsUpDel("UPDATE Pedidos SET Estatus ='ENVIADO MAIL' WHERE NoPedido=" & CStr(CInt(Me.NoPedido.Text)) & "")
            ' Updates the screen to match the database without reloading the order.
            Me.Estatus.Text = "ENVIADO MAIL" 'Esto es un mock up para ver reflejado instantaneamente el cambio de estatus
        End If
    End Sub

    ''' <summary>
    ''' Double-clicking the label steps the status through ABIERTA, ENVIADO MAIL, RECEPCIONADA,
    ''' RECEPCIONADA PARCIAL, CANCELADO and back to ABIERTA; any other text is left as it is.
    ''' </summary>
    Private Sub LblEstatus_DoubleClick(sender As Object, e As EventArgs) Handles LblEstatus.DoubleClick
        'Este evento es para pruebas. Se puede borrar después
        If Estatus.Text = "ABIERTA" Then
            Estatus.Text = "ENVIADO MAIL"
        ElseIf Estatus.Text = "ENVIADO MAIL" Then
            Estatus.Text = "RECEPCIONADA"
        ElseIf Estatus.Text = "RECEPCIONADA" Then
            Estatus.Text = "RECEPCIONADA PARCIAL"
        ElseIf Estatus.Text = "RECEPCIONADA PARCIAL" Then
            Estatus.Text = "CANCELADO"
        ElseIf Estatus.Text = "CANCELADO" Then
            Estatus.Text = "ABIERTA"
        End If
        Dim numPedido As Integer
        ' The status is written to Pedidos only when NoPedido parses as an integer, so with no
        ' order loaded only the screen changes.
        If Integer.TryParse(NoPedido.Text, numPedido) Then
            Using conexion As New SqlClient.SqlConnection(cstring)
                conexion.Open()
                Using comando As New SqlClient.SqlCommand("UPDATE Pedidos SET Estatus = @Estatus WHERE NoPedido = @NoPedido", conexion)
                    comando.Parameters.AddWithValue("@Estatus", Estatus.Text)
                    comando.Parameters.AddWithValue("@NoPedido", numPedido)
                    comando.ExecuteNonQuery()
                End Using
            End Using
        End If
    End Sub

    Private Sub CboBusOC_KeyDown(sender As Object, e As KeyEventArgs) Handles CboBusOC.KeyDown
        If e.KeyCode = Keys.Enter Then 'Buscamos por Numero de OC
            Dim tempo As String
            ' Text like "125-ACME" yields 125, the part before the first hyphen; non-numeric text
            ' makes CInt throw.
            tempo = CInt(CboBusOC.Text.Split("-")(0))
            CargaForm(tempo)
        End If
    End Sub
    Private Sub CboBusOC_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles CboBusOC.SelectionChangeCommitted
        Dim tempo As String
        tempo = CInt(CboBusOC.Text.Split("-")(0))
        CargaForm(tempo)
    End Sub
    Sub CargaForm(VarNumPedido As Integer)
        '*******************************************************************************************
        'En este módulo haremos la carga de la requisición en el formulario desde la BD.
        'PARAMETROS DE ENTRADA
        'VarNumPedido. Valor entero del numero de la pedido a cargar.
        '*******************************************************************************************
        If PassReg = False Then
            VarOpcion = "Orden de Compra"
            FrmAcceso.ShowDialog()
        Else
            VarClaveOK = True
        End If

        ' The answer from FrmAcceso is read from VarClaveOK.
        If VarClaveOK = True Then
            PassReg = True 'Autorizamos el acceso y no preguntamos de nuevo
            '1.- Inicilaizamos la conexión y construimos el comando s SQL
            Dim connection As New SqlClient.SqlConnection(cstring)
            Dim Cmdo As String = "Select * from Pedidos where NoPedido=" & VarNumPedido

            Try
                'Comenzamos a leer los datos del Query
                Dim comd = New SqlClient.SqlCommand(Cmdo, connection)
                connection.Open()
                Dim reader As SqlClient.SqlDataReader = comd.ExecuteReader() 'Aquí leemos el resultado completo de Query del SELECT y lo guardamos en el objeto (reader) rellenandolo
                ' When no order matches, the fields keep whatever they showed before; nothing is
                ' cleared.
                If reader.HasRows Then 'Si la tabla trajo registros entonces
                    reader.Read() 'llenamos las variables para el grid (Esto se tiene que hacer variable por variable de la forma reader("columna")).
                    ' Each column is assigned directly, so a NULL in any of them raises an
                    ' exception that goes to the Catch and the fields after it stay unfilled.
                    IdReg.Text = reader("IdReg")
                    NoPedido.Text = reader("NoPedido")
                    NoReq.Text = reader("NoReq")
                    Capturo.Text = reader("Capturo")
                    Estatus.Text = reader("Estatus")
                    Fecha.Value = reader("Fecha")
                    FechaEnt.Value = reader("FechaEnt")
                    Proveedor.Text = reader("Proveedor")
                    EnviarA.Text = reader("EnviarA")
                    Direccion.Text = reader("Direccion")
                    DireccionEnv.Text = reader("DireccionEnv")
                    Atencion.Text = reader("Atencion")
                    MetodoEnv.Text = reader("MetodoEnv")
                    Obs.Text = reader("Obs")
                    Moneda.Text = reader("Moneda")
                    'Los totales los cargamos ya con el numero corrrecto con digitos y simbolo de moneda
                    SubTotal.Text = FormatCurrency(reader("SubTotal"), 2)
                    Iva.Text = FormatCurrency(reader("Iva"), 2)
                    Total.Text = FormatCurrency(reader("Total"), 2)
                    PrcIva.Text = reader("PrcIva")
                    Notas.Text = reader("Notas")
                    NoSKU.Text = reader("NoSKU")
                    ClienteSKU.Text = reader("ClienteSKU")
                    'Entramos al gran detalle aquí
                    CargarDGVDatos()
                    'Habilitamos o deshabilitamos comandos inferiores segun el estatus de la Orden de Compra
                    'Directo de la BD que ya viene actualizado
                    If Me.Estatus.Text = "ABIERTA" Or Me.Estatus.Text = "ENVIADO MAIL" Then
                        ' Open or already mailed orders stay fully editable.
                        Me.btnGrabar.Enabled = True
                        Me.btnAddReg.Enabled = True
                        Me.btnDelReg.Enabled = True
                        Me.Codigo.Enabled = True
                        Me.btnCancelar.Enabled = True
                        Me.btnImprimir.Enabled = True
                        Me.btnReqs.Enabled = True
                        Me.btnMailReq.Enabled = True
                        Me.btnMail.Enabled = True
                        BloquearOC(False)
                    ElseIf Me.Estatus.Text = "RECEPCIONADA" Or Me.Estatus.Text = "RECEPCIONADA PARCIAL" Or Me.Estatus.Text = "CANCELADA" Then
                        'Si ya se recepcionó la Orden de compra Bloqueamos todo
                        Me.btnGrabar.Enabled = False
                        ' Received or cancelled orders become read-only except for printing; a
                        ' status matching neither branch leaves the buttons as they were.
                        Me.btnAddReg.Enabled = False
                        Me.btnDelReg.Enabled = False
                        Me.Codigo.Enabled = False
                        Me.btnCancelar.Enabled = False
                        Me.btnImprimir.Enabled = True
                        Me.btnReqs.Enabled = False
                        Me.btnMailReq.Enabled = False
                        Me.btnMail.Enabled = False
                        BloquearOC(True)
                    End If
                End If
                ' Cleanup runs only when no exception occurred.
                reader.Close()
                comd.Dispose()
                connection.Close()

            Catch ex As Exception
                MsgBox(ex.ToString, MsgBoxStyle.Critical)
            End Try
        Else
            'Se negó el acceso de inicio a la aplicación, finalizamos
            MsgBox("Contraseña incorrecta o usuario no autorizado", vbInformation + vbOKOnly, "Mensaje del Sistema")

        End If
    End Sub

    Private Sub btnReqs_Click(sender As Object, e As EventArgs) Handles btnReqs.Click
        'Al desplegar este formulario, debemos tener al menos un proveedor capturado
        If Proveedor.Text Is Nothing Or IsDBNull(Proveedor.Text) = True Or Proveedor.Text = "" Then
            MsgBox("Atención! Primero seleccione un Proveedor",
                    vbInformation + vbOKOnly,
                   "Mensaje del sistema")
            Me.Proveedor.Focus()
            Exit Sub
        End If
        VarNombreProv = Me.Proveedor.Text
        ' An order must already be loaded: NoPedido and IdReg are converted with CInt, which
        ' throws on empty text.
        NoOCP = CInt(Me.NoPedido.Text)
        VarID = CInt(Me.IdReg.Text)

        ' The lookups below run after the dialog closes, using whatever NoReq holds then.
        FrmReqsAutorizadas.ShowDialog()
        'Lo de abajo es para mejora la experiencia del usuario
        Me.NoSKU.Text = DLookup("NoSKU", "Req", "NoReq=" & CDbl(NoReq.Text) & "")

        Me.ClienteSKU.Text = DLookup("Cliente", "Req", "NoReq=" & CDbl(NoReq.Text) & "")

        'Acutializamos los totales si es que el NoReq sigue siendo válido y con precio lleno. Si no, pues los borramos.
        'Importe Total

        Dim VarSubTotal As Double = DLookupNum("SubTotal", "Req", "NoReq=" & CDbl(NoReq.Text) & "")
        ' C2 shows the currency symbol and two decimals of the current culture, e.g. 1160 as
        ' $1,160.00.
        Me.SubTotal.Text = VarSubTotal.ToString("C2")
        'IVA
        Dim VarIva As Double = DLookupNum("Iva", "Req", "NoReq=" & CDbl(NoReq.Text) & "")
        Me.Iva.Text = VarIva.ToString("C2")
        'TOTAL TOTAL
        Dim VarTotal As Decimal = DLookupNum("Total", "Req", "NoReq=" & CDbl(NoReq.Text) & "")
        Me.Total.Text = VarTotal.ToString("C2")
        'MONEDA
        Moneda.Text = DLookup("Moneda", "Req", "NoReq=" & CDbl(NoReq.Text) & "")
        'PrcIva
        PrcIva.Text = DLookup("PrcIva", "Req", "NoReq=" & CDbl(NoReq.Text) & "")
        'Ahora obligamos a que se actualize el precio c/Iva
        ActualizaPrecioCIva()
    End Sub
    ''' <summary>
    ''' Recomputes PrecioCIva for every detail row of the loaded order from the current PrcIva text,
    ''' treated as a fraction: 0.16 on an Importe of 100.00 gives 116.00.
    ''' </summary>
    Sub ActualizaPrecioCIva()
        Dim connectionString As String = GlobalVariables.cstring
        Dim valorIva As Decimal = 0
        ' Convert.ToInt32 throws on empty or non-numeric text, so an order number must already be
        ' on the form.
        Dim numPedido As Integer = Convert.ToInt32(Me.NoPedido.Text)

        ' Blank or unparsable PrcIva leaves the rate at 0, which makes PrecioCIva equal to
        ' Importe.
        If Not String.IsNullOrWhiteSpace(PrcIva.Text) Then
            Decimal.TryParse(PrcIva.Text, valorIva)
        End If

        Using conexion As New SqlClient.SqlConnection(connectionString)
            conexion.Open()

            ' Rounding happens in SQL, so PrecioCIva is stored with two decimals.
            Dim sql As String = "
        UPDATE PedidosDet
        SET PrecioCIva = ROUND(Importe * (1 + @PrcIVA),2)
        WHERE NoPedido = @NoPedido
        "

            Using comando As New SqlClient.SqlCommand(sql, conexion)
                comando.Parameters.AddWithValue("@PrcIVA", valorIva)
                comando.Parameters.AddWithValue("@NoPedido", numPedido)

                comando.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    Private Sub btnMailReq_Click(sender As Object, e As EventArgs) Handles btnMailReq.Click

        'Primero verificamos que existaal menos una requisición cargada
        Dim BuzonesMail As String = "SN"
        If Me.NoPedido.Text Is Nothing Or IsDBNull(Me.NoPedido.Text) = True Or Me.NoPedido.Text = "" Then
            'No hay numero de requisición
            MsgBox("Atención! No existe Orden de Compra cargada para enviar. Por favor carge una para continuar.", MsgBoxStyle.Information, "Mensaje del Sistema")
            Exit Sub
        End If

        VarNombreForm = "Orden de Compra"

        '2. Creamos la variable que guardará el buzón que nos pasará el usuario que solucitó la requisición
        BuzonesMail = "SN"
        '3. Uno a uno tomamos todos los e-mail de los solicitantes uno a uno.
        For Each Registro As DataGridViewRow In DGVArticulos.Rows
            'Si la fila no esta vacía entoces ...
            If Not Registro.IsNewRow Then
                ' Comprueba que la celda no es nula o está vacía
                Dim valorCelda As Object = Registro.Cells("Email").Value

                ' Rows with no value, DBNull or blank text are skipped.
                If valorCelda IsNot Nothing AndAlso
             Not IsDBNull(valorCelda) AndAlso
             valorCelda.ToString.Trim <> "" Then

                    If BuzonesMail = "SN" Then
                        BuzonesMail = Registro.Cells("Email").Value
                    Else
                        BuzonesMail = BuzonesMail & ", " & Registro.Cells("Email").Value
                    End If
                End If
            End If
        Next

        '4. Eliminamos repetidos y entradas vacías
        Dim BuzonesMailLimpio() As String
        ' Splitting, trimming and Distinct turn "a@x, b@x, a@x" into "a@x, b@x"; Distinct compares
        ' exactly, so addresses differing only in case both remain.
        BuzonesMailLimpio = BuzonesMail.Split(",")

        'Convertimos a List(Of String) y aplicamos Linq-to objects
        Dim listaNoRepetida As List(Of String) = BuzonesMailLimpio _
            .Select(Function(x) x.Trim()) _
            .Where(Function(x) x <> "") _
            .Distinct() _
            .ToList()

        'Armamos el string final
        Dim BuzonesFinal As String = String.Join(", ", listaNoRepetida)

        ' Shared with the supplier mail handler; each handler overwrites it before use.
        BuzonCompleto = BuzonesFinal

        'Esta es la mejora para enviar varios correso a distintas Requisiciones.
        'La forma de hacerlo es entre cada correo de destino debe haber una coma.
        'Ejemplo a@correo.com, b@correo.com, c@correo.com, etc etc

        '*******************************************************************************************************************************************
        'Esta parte corresponde al proceso de envio de correo electrónico.
        'Extraemos el correo electrónico de todos los solicitantes
        '*******************************************************************************************************************************************
        FrmMailAviso.Show()
        ' Show and Hide make sure the notice form's controls exist before its fields are cleared
        ' and filled.
        FrmMailAviso.Hide()
        FrmMailAviso.Para.Text = "" 'Este control es para la dirección de e-mail proveniente de un combo con autollenado
        FrmMailAviso.Asunto.Text = ""
        FrmMailAviso.Mensaje.Text = ""

        FrmMailAviso.Para.Text = BuzonCompleto
        'Formamos el resto de los textos
        FrmMailAviso.Asunto.Text = "Correspondencia Interna - Notificación de Compra Realizada"
        Dim CuerpoMail As String = "Buen dia, se han ordenado las requisicones: " & Me.NoReq.Text & ", de las cuales usted es uno de los solicitantes en la Orden de Compra No. " & Me.NoPedido.Text & ". Revise por favor su Orden si desea saber los detalles de su compra." & vbCrLf
        CuerpoMail += vbCrLf & vbCrLf
        CuerpoMail += "Mensajeria interna." & vbCrLf
        CuerpoMail += "LORDEREL Ver. 2.0" & vbCrLf & vbCrLf
        CuerpoMail += "PD. Por favor NO RESPONDA a este correo, solo es de carácter informativo."
        FrmMailAviso.Mensaje.Text = CuerpoMail

        ' Unlike the supplier mail, sending this notice does not change the order status.
        FrmMailAviso.ShowDialog()
    End Sub

    Private Sub Proveedor_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles Proveedor.SelectionChangeCommitted
        ArmaDireccion()
    End Sub

    Private Sub EnviarA_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles EnviarA.SelectionChangeCommitted
        ArmaDireccionEnvio()
    End Sub

    Private Sub btnHistorial_Click(sender As Object, e As EventArgs) Handles btnHistorial.Click
        FrmPedidosHisto.Show()
    End Sub
End Class
