' Windows form for a payment document called CR, whose header is in CxPag and whose detail lines
' are in CxPagDet, each line taken from a row of RecepPed. btnNuevo inserts a bare header and
' keeps its identity in IdReg. Each invoice picked in NoFactura inserts a detail line, reloads the
' grid by NoDoc and recomputes the totals from the grid rows. btnGrabar writes the whole header
' and marks the grid's receptions PROCESADO; btnEliminar marks them DISPONIBLE again and deletes
' the lines and the header. The save flag blocks closing, Nuevo and loading another CR while a new
' one is open. PassReg skips the FrmAcceso check after the first success, and GlobalVariables
' carries the connection string, user and ids between forms.
Imports System.Data.SqlClient
Imports System.Globalization
Imports Microsoft.Reporting.WinForms
Imports Microsoft.VisualBasic.ApplicationServices


Public Class FrmContraRec


    'Declaraciones varibles a nivel Form
    Private Ds As DataSet
    Private DsDos As DataSet
    ''' <summary>
    ''' Set True by btnNuevo only after the header row exists, and back to False after a successful
    ''' Grabar or Eliminar. While True, btnCerrar, btnNuevo and CargaForm refuse to continue.
    ''' </summary>
    Public save As Boolean = False
    ''' <summary>
    ''' Once an access check succeeds, later checks skip FrmAcceso and simply set VarClaveOK to
    ''' True. It stays True until the form loads again, because Load resets it to False.
    ''' </summary>
    Dim PassReg As Boolean
    Private varMensaje As String
    ''' <summary>
    ''' Recipient list built by btnMail_Click from the provider's two mail columns and copied into
    ''' the mail form.
    ''' </summary>
    Dim BuzonCompleto As String

    'Variable para mover el formulario
    Private Declare Sub ReleaseCapture Lib "user32.Dll" ()
    ''' <summary>
    ''' Used together with ReleaseCapture by the two MouseMove handlers below, which send the same
    ''' constant pair to this form's handle.
    ''' </summary>
    Private Declare Sub SendMessage Lib "user32.Dll" (ByVal hWnd As IntPtr, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As Integer)

    'PanelBarra de Titulo para mover el Formulario
    Private Sub PanelBarraTitulo_MouseMove(sender As Object, e As MouseEventArgs) Handles PanelBarraTitulo.MouseMove
        ' Only a move with the left button held goes on. The mouse capture is released first, then
        ' the message is sent to the form's own Handle.
        If e.Button <> MouseButtons.Left Then Exit Sub
        ReleaseCapture()
        SendMessage(Handle, &H112&, &HF012&, 0)
    End Sub
    ''' <summary>
    ''' Same sequence as the title panel handler, so a drag on the company label behaves like a drag
    ''' on the panel.
    ''' </summary>
    Private Sub lblEmpresa_MouseMove(sender As Object, e As MouseEventArgs) Handles lblEmpresa.MouseMove
        If e.Button <> MouseButtons.Left Then Exit Sub
        ReleaseCapture()
        SendMessage(Handle, &H112&, &HF012&, 0)
    End Sub

    'Botones de ultima linea cerrar-minimizar-navegar
    Private Sub btnCerrar_Click(sender As Object, e As EventArgs) Handles btnCerrar.Click
        ' Refuses to close while a new CR has been started but not saved or deleted.
        If (save) Then
            MsgBox("Atención! Hay un CR en proceso, Guarda o Cancela para continuar.", MsgBoxStyle.Information)
        Else
            Me.Close()
            CerrarFormulario()
        End If
    End Sub
    Private Sub btnMinimizar_Click(sender As Object, e As EventArgs) Handles btnMinimizar.Click
        Me.WindowState = FormWindowState.Minimized
    End Sub


#Region "Metodos y funciones para diseño y carga del Form"

    ''' <summary>
    ''' Fills the provider combo and the CR search combo. If CRFromHist is set, the flag is cleared
    ''' so the next load starts empty, and the header whose IdReg equals GlobalVariables.NoDoc is
    ''' shown. Otherwise the fields are cleared and locked until Nuevo or a search unlocks them.
    ''' </summary>
    Private Sub FrmContraRec_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        PassReg = False
        Me.KeyPreview = True
        save = False
        'Llenado de combos vacios
        LlenarCombo(Proveedor, "Proveedores", "RazonSoc", "RazonSoc")
        ' Items show as "NoDoc-Proveedor"; both CboBusCR handlers read the number before the first
        ' '-' in that text.
        TwoColCombo(CboBusCR, "CxPag", "NoDoc", "CONCAT(NoDoc, '-',Proveedor) AS DisplayText")

        'Logica para carga de forms
        If (GlobalVariables.CRFromHist) Then
            GlobalVariables.CRFromHist = False
            LimpiarCampos(Me)
            ' ActualizarForm queries CxPag by IdReg, so the global's value is used as an IdReg
            ' here, not as a NoDoc.
            ActualizarForm(GlobalVariables.NoDoc) 'tomando NOcR desde el form de Histórico
        Else
            BloquearCR(True)
            LimpiarCampos(Me)
        End If
    End Sub
    ''' <summary>
    ''' Loads one header by its IdReg into the controls, then loads its lines and enables controls
    ''' by status. Unlike CargaForm, it neither checks the save flag nor asks for access. If no row
    ''' matches, IdReg keeps the given value and everything else stays as it was.
    ''' </summary>
    Sub ActualizarForm(ByVal IdNoDoc As Integer)
        IdReg.Text = IdNoDoc
        Dim cnn As New SqlConnection(GlobalVariables.cstring)
        ' IdNoDoc is an Integer, so only digits reach the concatenated SQL.
        Dim varSQL As String = "SELECT * FROM CxPag WHERE Idreg=" & IdNoDoc
        Try
            Dim cmd As New SqlCommand(varSQL, cnn)
            cnn.Open()
            Dim lector As SqlDataReader = cmd.ExecuteReader
            If lector.HasRows Then
                lector.Read()
                Capturo.Text = lector.Item("Capturo")
                NoDoc.Text = lector.Item("NoDoc")
                Fecha.Value = lector.Item("Fecha")
                Tipo.Text = lector.Item("Tipo")
                Proveedor.Text = lector.Item("Proveedor")
                ' Setting FechaProg fires ValueChanged, and ObtenerSemana then writes a week into
                ' Semana. The next line overwrites it with the stored week, so the stored value is
                ' the one shown.
                FechaProg.Value = lector.Item("FechaProg")
                Semana.Text = lector.Item("Semana")
                Elaboro.Text = lector.Item("Elaboro")
                Estatus.Text = lector.Item("Estatus")
                Facturas.Text = lector.Item("Facturas")
                SKUs.Text = lector.Item("SKUs")
                NumFacts.Text = lector.Item("NumFacts")
                ' These boxes hold text formatted as currency for the current culture. btnGrabar,
                ' btnImprimir and btnMail convert that text back with CDec.
                TotalDoc.Text = Convert.ToDouble(lector.Item("TotalDoc")).ToString("C2") ' Convertir a Double y formatear con 2 decimales
                TotalMaq.Text = Convert.ToDouble(lector.Item("TotalMaq")).ToString("C2")
                TotalIns.Text = Convert.ToDouble(lector.Item("TotalIns")).ToString("C2")
                Moneda.Text = lector.Item("Moneda")
                Notas.Text = lector.Item("Notas")

                'Cargamos la informacion de las facturas
                CargarDGVDatos()

                'Si el estatus no es PROGRAMADO, deshabilitamos
                If Estatus.Text <> "PROGRAMADO" Then
                    btnEliminar.Enabled = False
                    btnGrabar.Enabled = False   'Quitamos Grabar
                    btnImprimir.Enabled = True  'habilitamos Imprimir
                    btnMail.Enabled = True
                    BloquearCR(True)
                    LblCredito.Visible = False
                Else 'sino, habilitamos todos los controles
                    btnEliminar.Enabled = True
                    btnGrabar.Enabled = True   'habilitamos Grabar
                    btnImprimir.Enabled = True  'habilitamos Imprimir
                    btnMail.Enabled = True
                    BloquearCR(False)
                    LblCredito.Visible = False
                End If
            End If
            lector.Close()
            cmd.Dispose()
            cnn.Close()
        Catch ex As Exception
            MsgBox(ex.ToString, vbCritical)
        Finally
            cnn.Dispose()
        End Try
    End Sub


    ''' <summary>
    ''' Passing True disables every listed input, and False enables them. Status text, totals shown
    ''' read-only and the Notas box are not in the list.
    ''' </summary>
    Sub BloquearCR(ByVal Bloquear As Boolean)
        Dim Elementos() As Control = {Fecha, FechaProg, Tipo, Proveedor, Elaboro, btnAddReg, btnDelReg, DGVFacturas, btnRecalc, NoFactura, NumFacts, TotalDoc, TotalIns, TotalMaq, Moneda}
        For Each c In Elementos
            c.Enabled = Not Bloquear
        Next
    End Sub

    ''' <summary>
    ''' A left click sets the scheduled date to today and recomputes the week. A right click blanks
    ''' the display with a one-space custom format, which btnGrabar's required-field check treats as
    ''' empty, but the underlying Value is left unchanged.
    ''' </summary>
    Private Sub FechaProg_MouseDown(sender As Object, e As MouseEventArgs) Handles FechaProg.MouseDown
        Select Case e.Button
            Case Windows.Forms.MouseButtons.Left
                FechaProg.Format = DateTimePickerFormat.Short
                ' ValueChanged fires only when the value actually changes, so the explicit
                ' ObtenerSemana call below covers a picker that already held today's date.
                FechaProg.Value = Date.Today
                ObtenerSemana()
            Case Windows.Forms.MouseButtons.Right
                FechaProg.Format = DateTimePickerFormat.Custom
                FechaProg.CustomFormat = " "
        End Select
    End Sub

    ''' <summary>
    ''' Reloads the grid with every CxPagDet row whose NoDoc equals the NoDoc text, ordered by
    ''' Linea. It hides the first three columns and sets alignments, then FormatoFilas sets widths
    ''' and headers. Hidden columns keep their values, and ReEnumeraLineas reads the "id" cell from
    ''' them.
    ''' </summary>
    Public Sub CargarDGVDatos()
        Dim varSQL As String = "Select * from CxPagDet where NoDoc=@NoDoc order by Linea"
        Dim cnn As New SqlConnection(GlobalVariables.cstring)
        Try
            cnn.Open()
            Dim cmd As New SqlCommand
            cmd.CommandText = varSQL
            cmd.CommandType = CommandType.Text
            cmd.Connection = cnn
            cmd.Parameters.AddWithValue("@NoDoc", NoDoc.Text)
            Dim da As New SqlDataAdapter(cmd)
            ' This local DataSet hides the form-level Ds field inside this method.
            Dim Ds As New DataSet()
            da.Fill(Ds)
            ' Mono would keep an old position past the end of a shorter list.
            BindingSource1.Position = 0
            ' Binding the DefaultView through BindingSource1 keeps the grid in step with the
            ' loaded table, and the grid's columns are regenerated from it on each call.
            BindingSource1.DataSource = Ds.Tables(0).DefaultView
            DGVFacturas.DataSource = BindingSource1

            ' Columns are hidden by position, so the first three columns of SELECT * on CxPagDet
            ' are the ones kept out of view.
            DGVFacturas.Columns(0).Visible = False
            DGVFacturas.Columns(1).Visible = False
            DGVFacturas.Columns(2).Visible = False

            DGVFacturas.Columns.Item("Linea").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            DGVFacturas.Columns.Item("TotalFac").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            ' "C2" shows TotalFac as currency. The underlying cell value stays numeric, and the
            ' total routines read that value.
            DGVFacturas.Columns.Item("TotalFac").DefaultCellStyle.Format = "C2"
            DGVFacturas.Columns.Item("NoOC").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            DGVFacturas.Columns.Item("FechaOC").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            DGVFacturas.Columns.Item("NoSKU").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            DGVFacturas.Columns.Item("FechaRec").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            DGVFacturas.Columns.Item("NoFactura").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            DGVFacturas.Columns.Item("FechaFac").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

            FormatoFilas()
            cnn.Close()
            cmd = Nothing

        Catch ex As Exception
            ' Any failure, including a missing column name below, is only shown in a message; the
            ' grid then keeps whatever was bound before the error.
            MsgBox(ex.ToString, vbInformation)
        Finally
            cnn.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Widths are set by column name but headers by position 3 to 12. The headers are therefore
    ''' right only while CxPagDet's columns keep their current order in SELECT *.
    ''' </summary>
    Sub FormatoFilas()
        DGVFacturas.Columns.Item("Linea").Width = 35
        DGVFacturas.Columns.Item("NoOC").Width = 75
        DGVFacturas.Columns.Item("FechaOC").Width = 80
        DGVFacturas.Columns.Item("NoSKU").Width = 90
        DGVFacturas.Columns.Item("FechaRec").Width = 90
        DGVFacturas.Columns.Item("NoFactura").Width = 90
        DGVFacturas.Columns.Item("Proveedor").Width = 270
        DGVFacturas.Columns.Item("FechaFac").Width = 90
        DGVFacturas.Columns.Item("TotalFac").Width = 90
        DGVFacturas.Columns.Item("Moneda").Width = 90


        With DGVFacturas
            .Columns(3).HeaderText = "LN"
            .Columns(4).HeaderText = "No. O.C."
            .Columns(5).HeaderText = "FECHA O.C."
            .Columns(6).HeaderText = "No. SKU"
            .Columns(7).HeaderText = "FECHA RECEP."
            .Columns(8).HeaderText = "No. FACTURA"
            .Columns(9).HeaderText = "FECHA FACT."
            .Columns(10).HeaderText = "PROVEEDOR"
            .Columns(11).HeaderText = "TOTAL FACT."
            .Columns(12).HeaderText = "MONEDA"
        End With
    End Sub

    ''' <summary>
    ''' Starts a new CR. After the access check it clears the form and grid, unlocks the inputs,
    ''' fills defaults and inserts a header row at once, so that detail lines have an IdReg to
    ''' attach to. It then sets save so the user must either save or delete the new CR.
    ''' </summary>
    Private Sub btnNuevo_Click(sender As Object, e As EventArgs) Handles btnNuevo.Click
        If (save) Then
            MsgBox("Atención! Hay un CR en proceso, Guarda o Cancela para continuar.", MsgBoxStyle.Information)
        Else
            ' Every guarded action follows this pattern: ask FrmAcceso only the first time,
            ' otherwise treat access as granted. The dialog's result comes back through
            ' GlobalVariables.VarClaveOK.
            If (PassReg = False) Then
                GlobalVariables.VarOpcion = "Contra Recibos"
                FrmAcceso.ShowDialog()
            Else
                GlobalVariables.VarClaveOK = True
            End If
            If (GlobalVariables.VarClaveOK = True) Then
                PassReg = True
                GlobalVariables.EditRegCR = False
                LimpiarCampos(Me)

                ' The grid is unbound before its columns and rows are cleared, so no columns from
                ' the previous CR remain.
                DGVFacturas.DataSource = Nothing
                DGVFacturas.Columns.Clear()
                DGVFacturas.Rows.Clear()
                BloquearCR(False)

                Fecha.Value = Date.Today
                ' Starts with the scheduled date blanked, so it must be chosen or derived from the
                ' provider's payment term before Grabar accepts the CR.
                FechaProg.Format = DateTimePickerFormat.Custom
                FechaProg.CustomFormat = " "
                Estatus.Text = "EN CAPTURA..."
                Capturo.Text = GlobalVariables.varUsuarioAcceso
                ' The new number is the value DMax gives for NoDoc in CxPag plus one; for example,
                ' 57 gives 58.
                NoDoc.Text = DMax("NoDoc", "CxPag") + 1

                ' Both statements run as one batch, and ExecuteScalar returns the SCOPE_IDENTITY
                ' value of the row just inserted. Only Capturo and NoDoc are stored now;
                ' btnGrabar's UPDATE fills every other column later.
                Dim varSQL As String = "INSERT INTO CxPag (Capturo, NoDoc) VALUES(@Capturo, @NoDoc) SELECT SCOPE_IDENTITY()" 'último código SQL para obtener el último ID

                Try
                    Using cnn As New SqlConnection(GlobalVariables.cstring)
                    Dim cmdo As New SqlCommand(varSQL, cnn)
                    cnn.Open()
                    cmdo.Parameters.AddWithValue("@Capturo", GlobalVariables.varUsuarioAcceso)
                    cmdo.Parameters.AddWithValue("@NoDoc", CInt(NoDoc.Text))
                    ' IdReg becomes the IdDoc written on every detail line and the key that
                    ' btnGrabar updates.
                    IdReg.Text = cmdo.ExecuteScalar()
                    cnn.Close()
                    cmdo = Nothing
                    End Using
                    ' Printing and mailing stay disabled until the CR is saved.
                    btnGrabar.Enabled = True
                    btnImprimir.Enabled = False
                    btnEliminar.Enabled = True
                    btnMail.Enabled = False
                    ' While save is True, closing the form, Nuevo and loading another CR are refused
                    ' until this CR is saved or cancelled.
                    save = True
                    Tipo.Focus()
                Catch ex As Exception
                    ' If the insert fails, save stays False and the cleared, unlocked form remains
                    ' on screen without a header row behind it.
                    MsgBox(ex.ToString)
                End Try
            Else
                MsgBox("Contraseña incorrecta o usuario no autorizado", vbInformation, "Mensaje del Sistema")
            End If
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Picking an invoice inserts its line and reloads the grid, then rebuilds the invoice and SKU
    ''' lists from the grid. It then clears the detail inputs and recomputes the totals through
    ''' btnRecalc.
    ''' </summary>
    Private Sub NoFactura_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles NoFactura.SelectionChangeCommitted
        'Se dispara este evento cuando seleccionamos una factura del combo
        'Primero cargamos la información de la factura
        CargaRegistro() 'ok agrega a la tabla los datos cargados en el form
        'Rearmamos la lista de las facturas y los SKUs en Memo
        ' Obtén las facturas y SKUs
        Dim resultado = ObtenerFacturasYSKUs()
        ' If CargaRegistro returned early, the grid is unchanged and these lists are rebuilt from
        ' the same rows.
        Facturas.Text = resultado.Item1
        SKUs.Text = resultado.Item2
        'Limpiamos los datos
        LimpiarDet()
        'Recalculamos
        btnRecalc.PerformClick()
    End Sub

    ''' <summary>
    ''' Adds the chosen invoice as a new detail line of the open CR. It first rejects an invoice
    ''' already on this CR, reads one DISPONIBLE reception for that invoice and checks that the SKU
    ''' prefix fits Tipo. It then inserts a line numbered after the current highest and reloads the
    ''' grid. The reception's EstatusCR is not changed here; that happens in btnGrabar.
    ''' </summary>
    Sub CargaRegistro()
        If String.IsNullOrWhiteSpace(NoDoc.Text) Then
            MsgBox("Atención!, No Existe NO. DE CR, haga click en boton NUEVO.", vbCritical, "Mensaje del Sistema")
            Exit Sub
        End If

        ' An empty invoice box ends the method without a message.
        If String.IsNullOrWhiteSpace(NoFactura.Text) Then Exit Sub

        Using cnn As New SqlConnection(GlobalVariables.cstring)
            cnn.Open()

            ' ==============================================
            ' Validar que esta factura no exista aún en este CR
            ' ==============================================
            Dim sqlFac As String =
            "SELECT COUNT(*) FROM CxPagDet WHERE IdDoc = @IdDoc AND NoDoc = @NoDoc AND NoFactura = @NoFactura"

            ' Counts rows with the same IdDoc, NoDoc and invoice number, so the same invoice can't
            ' appear twice on one CR. IdReg and NoDoc must hold integers, or Convert.ToInt32
            ' throws.
            Using cmof As New SqlCommand(sqlFac, cnn)
                cmof.Parameters.Add("@IdDoc", SqlDbType.Int).Value =
      Convert.ToInt32(IdReg.Text)
                cmof.Parameters.Add("@NoDoc", SqlDbType.Int).Value =
      Convert.ToInt32(NoDoc.Text)
                cmof.Parameters.Add("@NoFactura", SqlDbType.VarChar, 50).Value =
      NoFactura.Text.Trim()

                Dim cnt As Integer = Convert.ToInt32(cmof.ExecuteScalar())
                If cnt > 0 Then
                    MsgBox("Atención! Esta factura ya fue agregada a este documento.",
               vbExclamation, "Mensaje del Sistema")
                    Exit Sub
                End If
            End Using

            ' ==============================================
            ' Cargar datos de la factura disponible
            ' ==============================================
            Dim sqlFactura =
            "SELECT TOP 1 
                 r.NoPedido,
                 r.NoSKU,
                 r.Fecha      AS FechaRec,
                 r.FechaFac,
                 r.Total,
                 r.Moneda,
                 r.Proveedor,
                 p.Fecha      AS FechaOC
              FROM RecepPed r
              INNER JOIN Pedidos p ON r.NoPedido = p.NoPedido
              WHERE r.NoFactura = @NoFactura
              AND r.EstatusCR = 'DISPONIBLE'"

            ' The three dates are nullable because the reception or order may have none. They are
            ' written as database NULL instead of a default date.
            Dim NPed As Integer = 0
            Dim NSKU As String = ""
            Dim nFec1 As Date? = Nothing
            Dim nFec2 As Date? = Nothing
            Dim nFec3 As Date? = Nothing
            Dim nTot As Decimal = 0
            Dim nMon As String = ""
            Dim nProv As String = ""
            Dim TipoSku As String = ""

            Using cmd As New SqlCommand(sqlFactura, cnn)
                cmd.Parameters.Add("@NoFactura", SqlDbType.VarChar, 50).Value =
      NoFactura.Text.Trim()
                Using reader As SqlDataReader = cmd.ExecuteReader()
                    ' No row means either no reception carries this invoice number with status
                    ' DISPONIBLE, or its order has no matching row in Pedidos, which the INNER
                    ' JOIN requires.
                    If Not reader.Read() Then
                        MsgBox("Atención!, Factura INEXISTENTE o ya programada.",
                   vbCritical, "Mensaje del Sistema")
                        LimpiarDet()
                        Exit Sub
                    End If

                    NSKU = reader("NoSKU").ToString()
                    ' The prefix is the text before the first '-'; for example, "INS-0012" gives
                    ' "INS". A SKU without '-' is compared whole.
                    TipoSku = NSKU.Split("-"c)(0)

                    ' Only these three Tipo values are checked. Any other Tipo, including an empty
                    ' one, accepts any SKU prefix.
                    Select Case Tipo.Text
                        Case "INSTALACIONES"
                            If TipoSku <> "INS" Then
                                MsgBox("Atención!, El SKU " & NSKU &
                    " de esta Factura no corresponde al tipo " &
                    Tipo.Text, vbCritical, "Mensaje del Sistema")
                                ' Exit Sub inside the Using blocks still disposes the reader,
                                ' command and connection.
                                Exit Sub
                            End If
                        Case "MAQUINADOS"
                            If TipoSku <> "MAQ" Then
                                MsgBox("Atención!, El SKU " & NSKU &
                    " de esta Factura no corresponde al tipo " &
                    Tipo.Text, vbCritical, "Mensaje del Sistema")
                                Exit Sub
                            End If
                        Case "GENERAL"
                            If TipoSku <> "GEN" Then
                                MsgBox("Atención!, El SKU " & NSKU &
                    " de esta Factura no corresponde al tipo " &
                    Tipo.Text, vbCritical, "Mensaje del Sistema")
                                Exit Sub
                            End If
                    End Select

                    NPed = Convert.ToInt32(reader("NoPedido"))

                    If Not IsDBNull(reader("FechaRec")) Then
                        nFec1 = Convert.ToDateTime(reader("FechaRec"))
                    End If
                    If Not IsDBNull(reader("FechaFac")) Then
                        nFec2 = Convert.ToDateTime(reader("FechaFac"))
                    End If
                    If Not IsDBNull(reader("FechaOC")) Then
                        nFec3 = Convert.ToDateTime(reader("FechaOC"))
                    End If

                    nTot = Convert.ToDecimal(reader("Total"))
                    nMon = reader("Moneda").ToString()
                    nProv = reader("Proveedor").ToString()
                End Using
            End Using

            ' ==============================================
            ' Calcular el siguiente número de línea
            ' ==============================================
            Dim sqlLinea As String =
            "SELECT ISNULL(MAX(Linea),0) + 1
         FROM CxPagDet
         WHERE IdDoc = @IdDoc"

            Dim nextLinea As Integer
            Using cmline As New SqlCommand(sqlLinea, cnn)
                cmline.Parameters.Add("@IdDoc", SqlDbType.Int).Value =
      Convert.ToInt32(IdReg.Text)
                nextLinea = Convert.ToInt32(cmline.ExecuteScalar())
            End Using

            ' ==============================================
            ' Insertar la partida con Id_XXXX y Linea secuencial
            ' ==============================================
            Dim sqlInsert As String =
            "INSERT INTO CxPagDet
        (
            IdDoc,
            NoDoc,
            NoFactura,
            Linea,
            NoOC,
            NoSKU,
            FechaOC,
            FechaRec,
            FechaFac,
            TotalFac,
            Moneda,
            Proveedor
        )
        VALUES
        (
            @IdDoc,
            @NoDoc,
            @NoFactura,
            @Linea,
            @NoOC,
            @NoSKU,
            @FechaOC,
            @FechaRec,
            @FechaFac,
            @TotalFac,
            @Moneda,
            @Proveedor
        )"

            ' Adds the line under IdReg with the reception's order number, SKU, dates, total,
            ' currency and provider, all on the connection that was opened above.
            Using cmd As New SqlCommand(sqlInsert, cnn)
                ' Parámetro clave
                cmd.Parameters.Add("@IdDoc", SqlDbType.Int).Value =
      Convert.ToInt32(IdReg.Text)

                ' Cabeceras y factura
                cmd.Parameters.Add("@NoDoc", SqlDbType.VarChar, 50).Value =
      NoDoc.Text.Trim()
                cmd.Parameters.Add("@NoFactura", SqlDbType.VarChar, 50).Value =
      NoFactura.Text.Trim()

                ' Línea secuencial
                cmd.Parameters.Add("@Linea", SqlDbType.Int).Value =
      CInt(nextLinea)

                ' Datos de la factura
                cmd.Parameters.Add("@NoOC", SqlDbType.Int).Value =
      NPed
                cmd.Parameters.Add("@NoSKU", SqlDbType.VarChar, 50).Value =
      NSKU
                ' A nullable date goes in as the boxed date when present and as DBNull.Value when
                ' absent.
                cmd.Parameters.Add("@FechaOC", SqlDbType.Date).Value =
      If(nFec3.HasValue, CType(nFec3, Object), DBNull.Value)
                cmd.Parameters.Add("@FechaRec", SqlDbType.Date).Value =
      If(nFec1.HasValue, CType(nFec1, Object), DBNull.Value)
                cmd.Parameters.Add("@FechaFac", SqlDbType.Date).Value =
      If(nFec2.HasValue, CType(nFec2, Object), DBNull.Value)
                cmd.Parameters.Add("@TotalFac", SqlDbType.Decimal).Value = nTot
                cmd.Parameters.Add("@Moneda", SqlDbType.VarChar, 50).Value = nMon
                cmd.Parameters.Add("@Proveedor", SqlDbType.VarChar, 100).Value =
      nProv

                cmd.ExecuteNonQuery()
            End Using
        End Using

        'Recargamos el datagridview
        CargarDGVDatos()
        GlobalVariables.EditRegCR = False
        MsgBox("Factura agregada correctamente.", vbInformation, "Mensaje del Sistema")
    End Sub

    ''' <summary>
    ''' Joins the invoice numbers and SKUs of the grid's data rows with ", " in grid order, skipping
    ''' null or blank cells. Duplicates are kept; for example, rows A12/INS-1 and B7/INS-1 give
    ''' "A12, B7" and "INS-1, INS-1". An empty grid gives two empty strings.
    ''' </summary>
    Private Function ObtenerFacturasYSKUs() As (String, String)
        Dim facturasSet As New List(Of String)()
        Dim skusSet As New List(Of String)()
        For Each fila As DataGridViewRow In DGVFacturas.Rows
            If Not fila.IsNewRow Then
                If fila.Cells("NoFactura").Value IsNot Nothing Then
                    Dim facturaValor = fila.Cells("NoFactura").Value.ToString().Trim()
                    If facturaValor <> "" Then
                        facturasSet.Add(facturaValor)
                    End If
                End If
                If fila.Cells("NoSKU").Value IsNot Nothing Then
                    Dim skuValor = fila.Cells("NoSKU").Value.ToString().Trim()
                    If skuValor <> "" Then
                        skusSet.Add(skuValor)
                    End If
                End If
            End If
        Next
        Dim facturasFinal As String = String.Join(", ", facturasSet)
        Dim skusFinal As String = String.Join(", ", skusSet)
        Return (facturasFinal, skusFinal)
    End Function


    ''' <summary>
    ''' Copies the clicked row's line number and invoice into the detail inputs so btnDelReg knows
    ''' which line to remove. Setting NoFactura's text from code does not raise
    ''' SelectionChangeCommitted, so no line is added. A click with no current row throws, and the
    ''' error is shown.
    ''' </summary>
    Private Sub DGVArticulos_CellContentDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGVFacturas.CellContentDoubleClick
        Try
            Linea.Text = DGVFacturas.CurrentRow.Cells.Item("Linea").Value
            NoFactura.Text = DGVFacturas.CurrentRow.Cells.Item("NoFactura").Value
            GlobalVariables.EditRegCR = True
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the line whose number is in Linea, then rebuilds the lists and totals. The line must
    ''' first be loaded by double-clicking the grid.
    ''' </summary>
    Private Sub btnDelReg_Click(sender As Object, e As EventArgs) Handles btnDelReg.Click
        If Linea.Text Is Nothing Or IsDBNull(Linea.Text) Or Linea.Text = "" Then
            MsgBox("Atención! Cargue una factura para eliminar.", vbInformation, "Mensaje del Sistema")
            Exit Sub
        End If
        Dim Pregunta As String
        Pregunta = MsgBox("Seguro(a) de eliminar la factura actual?", MsgBoxStyle.YesNo, "Mensaje del Sistema")
        If (Pregunta = vbYes) Then
            'Eliminamos la partida de la base de datos
            Dim varSQLDel As String = "UPDATE RecepPed SET EstatusCR='DISPONIBLE' WHERE EXISTS (SELECT 1 FROM CxPagDet d WHERE d.NoFactura=RecepPed.NoFactura AND d.Proveedor=RecepPed.Proveedor AND d.NoSKU=RecepPed.NoSKU AND d.NoDoc=@NoDoc AND d.Linea=@Linea); DELETE FROM CxPagDet WHERE NoDoc=@NoDoc AND Linea=@Linea"
            Try
                Using cnn As New SqlConnection(GlobalVariables.cstring)
                Dim cmd As New SqlCommand(varSQLDel, cnn)
                cnn.Open()
                cmd.Parameters.AddWithValue("@NoDoc", NoDoc.Text)
                cmd.Parameters.AddWithValue("@Linea", Linea.Text)
                cmd.ExecuteNonQuery()
                cnn.Close()
                End Using
                MsgBox("Atención! Partida eliminada exitosamente.", vbInformation, "Mensaje del Sistema")
                'Recargamos el datagridview
                CargarDGVDatos()

                'Actualizamos los numeros de linea
                ReEnumeraLineas()
                'Luego recargamos con sequencia actualizada
                CargarDGVDatos()

                'Limpiamos las lineas del formulario
                LimpiarDet()
                '-------------------------------------------------------------
                ' Obtén las facturas y SKUs
                Dim resultado = ObtenerFacturasYSKUs()
                Facturas.Text = resultado.Item1
                SKUs.Text = resultado.Item2
                'Recalculamos
                btnRecalc.PerformClick()
                GlobalVariables.EditRegCR = False
            Catch ex As Exception
                MsgBox(ex.ToString)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Renumbers from 1 in the grid's current order, which follows Linea from the last reload. Each
    ''' row is written through its own call to ActualizaLineadetalle, keyed by IdReg and the row's
    ''' hidden id.
    ''' </summary>
    Sub ReEnumeraLineas()
        'aqui lo que hacemos es recorrer uno a uno los renglones del DGV
        'Después de que borramos para reactualizar la secuencia de las líneas
        Dim Contador As Integer = 0
        Dim NoRegistro As Integer = IdReg.Text
        Dim IDRegistro As Integer = 0
        For Each Fila As DataGridViewRow In DGVFacturas.Rows
            Contador += 1
            IDRegistro = Fila.Cells.Item("id").Value
            ActualizaLineadetalle(Contador, NoRegistro, IDRegistro)
        Next
    End Sub

    ''' <summary>
    ''' Sets one detail row's Linea, matched by IdDoc and id, on a new connection each call. An
    ''' error is shown and the caller's loop goes on with the next row.
    ''' </summary>
    Sub ActualizaLineadetalle(ByVal NoLin As Integer, ByVal NoReg As Integer, ByVal IDRegistro As Integer)
        Try
            Using cnn As New SqlConnection(GlobalVariables.cstring)
                Dim varSQL As String = "UPDATE CxPagDet SET Linea = @Linea WHERE IdDoc = " & NoReg & " and id = " & IDRegistro
                Dim cmd As New SqlCommand(varSQL, cnn)
                cnn.Open()
                cmd.Parameters.AddWithValue("@Linea", NoLin)
                cmd.ExecuteNonQuery()
                cnn.Close()
            End Using
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Clears the line-number and invoice inputs used for adding and deleting lines.
    ''' </summary>
    Sub LimpiarDet()
        Dim Elementos() As Control = {Linea, NoFactura}
        For Each c In Elementos
            c.Text = ""
        Next
    End Sub

    ''' <summary>
    ''' Saves the open CR. It recomputes the totals, checks the required fields and that at least
    ''' one line exists, and allows saving only in status EN CAPTURA... or PROGRAMADO. After the
    ''' access check it writes every header field as PROGRAMADO and marks the grid's receptions
    ''' PROCESADO.
    ''' </summary>
    Private Sub btnGrabar_Click(sender As Object, e As EventArgs) Handles btnGrabar.Click
        ' Totals are rebuilt from the grid so the saved amounts match the lines currently shown.
        TotalizaSalida() 'Ens seguridad recalculamos los totales

        'Validamos campos obligatorios
        Dim Elementos() As Control = {Fecha, Tipo, FechaProg, Proveedor, Estatus, NoDoc, Moneda}
        Dim ctrl As Control = Nothing
        For Each ctrl In Elementos
            If ctrl.Text Is Nothing Or IsDBNull(ctrl.Text) Or ctrl.Text = "" Or ctrl.Text = " " Then
                MsgBox("Atención! El campo " & ctrl.Tag & " es obligatorio.", MsgBoxStyle.Information, "Mensaje del sistema")
                ctrl.Focus()
                Exit Sub
            End If
        Next
        'Validamos tenga al menos una factura a pagar.
        If (CInt(DCount("Linea", "CxPagDet", "IdDoc=" & IdReg.Text)) = 0) Then
            MsgBox("Atención! Capture Facturas para este CR para poder guardar.", vbInformation, "Mensaje del Sistema")
            Exit Sub
        End If

        'Validamos el estatus, para ver si se puede re-grabar el registro
        If (Estatus.Text = "EN CAPTURA...") OrElse (Estatus.Text = "PROGRAMADO") Then
            If (PassReg = False) Then
                GlobalVariables.VarOpcion = "Contra Recibos"
                FrmAcceso.ShowDialog()
            Else
                GlobalVariables.VarClaveOK = True
            End If
            If (GlobalVariables.VarClaveOK = True) Then
                'Hacemos el update
                PassReg = True
                ' The status is changed on screen before the UPDATE so the new value is the one
                ' written.
                Estatus.Text = "PROGRAMADO"

                Dim varSQLupdate As String = "UPDATE CxPag SET Capturo=@Capturo, NoDoc=@NoDoc, Fecha=@Fecha, Tipo=@Tipo, Proveedor=@Proveedor, FechaProg=@FechaProg, Semana=@Semana, Elaboro=@Elaboro, Estatus=@Estatus, Facturas=@Facturas, SKUs=@SKUs, NumFacts=@NumFacts, TotalDoc=@TotalDoc, TotalMaq=@TotalMaq, TotalIns=@TotalIns, Moneda=@Moneda, Notas=@Notas WHERE IDReg =@IdReg"
                Try
                    Using cnn As New SqlConnection(GlobalVariables.cstring)
                    Dim cmd As New SqlCommand(varSQLupdate, cnn)
                    cnn.Open()
                    cmd.Parameters.AddWithValue("@Capturo", Capturo.Text)
                    cmd.Parameters.AddWithValue("@NoDoc", NoDoc.Text)
                    cmd.Parameters.AddWithValue("@Fecha", Fecha.Value)
                    cmd.Parameters.AddWithValue("@Tipo", Tipo.Text)
                    cmd.Parameters.AddWithValue("@Proveedor", Proveedor.Text)
                    cmd.Parameters.AddWithValue("@FechaProg", FechaProg.Value)
                    ' If ObtenerSemana found no week, Semana is empty, CInt throws and the catch
                    ' shows the error, so nothing from this block is saved.
                    cmd.Parameters.AddWithValue("@Semana", CInt(Semana.Text))
                    cmd.Parameters.AddWithValue("@Elaboro", Elaboro.Text)
                    cmd.Parameters.AddWithValue("@Estatus", Estatus.Text)
                    cmd.Parameters.AddWithValue("@Facturas", Facturas.Text)
                    cmd.Parameters.AddWithValue("@SKUs", SKUs.Text)
                    cmd.Parameters.AddWithValue("@NumFacts", CInt(NumFacts.Text))
                    ' The totals are currency-formatted text from TotalizaSalida or DivideTotales,
                    ' converted back with CDec.
                    cmd.Parameters.AddWithValue("@TotalDoc", CDec(TotalDoc.Text))
                    cmd.Parameters.AddWithValue("@TotalMaq", CDec(TotalMaq.Text))
                    cmd.Parameters.AddWithValue("@TotalIns", CDec(TotalIns.Text))
                    cmd.Parameters.AddWithValue("@Moneda", Moneda.Text)
                    cmd.Parameters.AddWithValue("@Notas", Notas.Text)
                    cmd.Parameters.AddWithValue("@IdReg", IdReg.Text)
                    cmd.ExecuteNonQuery()
                    cnn.Close()
                    End Using
                    ' Reached only after the UPDATE succeeds. The save flag is cleared before the
                    ' receptions are marked.
                    save = False
                    LimpiarDet()
                    'Cambiamos el estatus de las recepciones
                    MarcaRecepciones("PROCESADO")
                    btnEliminar.Enabled = False
                    btnGrabar.Enabled = False
                    btnImprimir.Enabled = True
                    btnMail.Enabled = True
                    'Recargamos la lista de CRs
                    TwoColCombo(CboBusCR, "CxPag", "NoDoc", "CONCAT(NoDoc, '-',Proveedor) AS DisplayText")
                    LblCredito.Visible = False
                    MsgBox("Atención! Documento programado con éxito.", vbInformation, "Mensaje del Sistema")
                Catch ex As Exception
                    MsgBox(ex.ToString)
                End Try
            Else
                MsgBox("Contraseña incorrecta o usuario no autorizado", vbInformation, "Mensaje del Sistema")
                Exit Sub
            End If
        Else
            MsgBox("Atención!, Documento PAGADO O EN PROCESO DE PAGO imposible registrar cambios.", vbCritical, "Mensaje del Sistema")
        End If
    End Sub

    ''' <summary>
    ''' Sets EstatusCR on every RecepPed row matching each grid row's invoice, provider and SKU. It
    ''' uses one open connection and one UPDATE per row. Rows are read from the grid, not from
    ''' CxPagDet.
    ''' </summary>
    Sub MarcaRecepciones(ByVal nuevoEstatus As String)
        Using cnn As New SqlConnection(GlobalVariables.cstring)
            cnn.Open()

            Dim sqlUpdate As String = "UPDATE RecepPed SET EstatusCR = @Estatus " &
                                  "WHERE NoFactura = @NoFactura AND Proveedor = @Proveedor AND NoSKU = @NoSKU"

            For Each fila As DataGridViewRow In DGVFacturas.Rows
                If Not fila.IsNewRow Then
                    Dim noFactura As String = fila.Cells("NoFactura").Value.ToString()
                    Dim proveedor As String = fila.Cells("Proveedor").Value.ToString()
                    Dim noSKU As String = fila.Cells("NoSKU").Value.ToString()

                    Using cmdU As New SqlCommand(sqlUpdate, cnn)
                        cmdU.Parameters.AddWithValue("@Estatus", nuevoEstatus)
                        cmdU.Parameters.AddWithValue("@NoFactura", noFactura)
                        cmdU.Parameters.AddWithValue("@Proveedor", proveedor)
                        cmdU.Parameters.AddWithValue("@NoSKU", noSKU)
                        cmdU.ExecuteNonQuery()
                    End Using
                End If
            Next
        End Using
    End Sub

    ''' <summary>
    ''' Handles btnEliminar and deletes the whole CR. After the access check and a confirmation, it
    ''' releases the receptions, deletes the lines and then the header by NoDoc, and writes a log
    ''' entry. It then clears and locks the form.
    ''' </summary>
    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnEliminar.Click
        Dim varBitacora As String
        ' The log text is built before any check, using today's date as dd/MM/yyyy and the values
        ' on screen.
        varBitacora = "No. de Reg.: " & IdReg.Text & " No. NoDoc: " & NoDoc.Text & " Fecha eliminación: " & Date.Today.ToString("dd/MM/yyyy") & " Proveedor: " & Proveedor.Text
        If NoDoc.Text Is Nothing Or IsDBNull(NoDoc.Text) Or NoDoc.Text = "" Then
            MsgBox("Atención! Cargue un CR para continuar.", vbInformation, "Mensaje del Sistema")
            Exit Sub
        End If
        ' A CR in any other status can't be deleted.
        If (Estatus.Text = "EN CAPTURA...") OrElse (Estatus.Text = "PROGRAMADO") Then
            If (PassReg = False) Then
                GlobalVariables.VarOpcion = "Contra Recibos"
                FrmAcceso.ShowDialog()
            Else
                GlobalVariables.VarClaveOK = True
            End If
            If (GlobalVariables.VarClaveOK = True) Then
                PassReg = True
                Dim Pregunta As String
                Pregunta = MsgBox("Atención! Esta seguro de elimiar esta CR?", MsgBoxStyle.YesNo, "Mensaje del Sistema")
                If (Pregunta = vbYes) Then
                    Try
                        'Liberamos las facturas.
                        MarcaRecepciones("DISPONIBLE")
                        'Eliminamos el CR y sus partidas
                        Dim varSQLDel As String = "DELETE FROM CxPag WHERE NoDoc=@NoDoc"
                        Dim varSQLDel2 As String = "DELETE FROM CxPagDet WHERE NoDoc=@NoDoc"

                        Using cnn As New SqlConnection(GlobalVariables.cstring)
                            cnn.Open()
                            ' Lines are deleted before the header. Both deletes select by NoDoc,
                            ' not by IdReg.
                            Using cmd2 As New SqlCommand(varSQLDel2, cnn)
                                cmd2.Parameters.AddWithValue("NoDoc", NoDoc.Text)
                                cmd2.ExecuteNonQuery()
                            End Using
                            Using cmd As New SqlCommand(varSQLDel, cnn)
                                cmd.Parameters.AddWithValue("NoDoc", NoDoc.Text)
                                cmd.ExecuteNonQuery()
                            End Using
                        End Using
                        ' Logged only after both deletes succeed, because any exception jumps to
                        ' the catch.
                        CreaBitacora(GlobalVariables.varUsuarioAcceso, "Contra Recibos", "Eliminar CR", varBitacora)
                        Capturo.Text = ""
                        LimpiarCampos(Me)

                        DGVFacturas.DataSource = Nothing
                        DGVFacturas.Columns.Clear()
                        DGVFacturas.Rows.Clear()

                        btnNuevo.Enabled = True
                        btnEliminar.Enabled = False
                        btnGrabar.Enabled = False
                        btnImprimir.Enabled = False
                        btnMail.Enabled = False
                        LimpiarDet()
                        BloquearCR(True)
                        save = False
                        LblCredito.Visible = False
                        TwoColCombo(CboBusCR, "CxPag", "NoDoc", "CONCAT(NoDoc, '-',Proveedor) AS DisplayText")
                        MsgBox("Atención! Contra Recibo eliminado con éxito.", vbInformation, "Mensaje del Sistema")
                    Catch ex As Exception
                        MsgBox(ex.ToString)
                    End Try
                End If
            Else
                MsgBox("Contraseña incorrecta o usuario no autorizado", vbInformation, "Mensaje del Sistema")
            End If
        Else
            MsgBox("Atención! Esta CR no puede ser eliminado.", vbInformation, "Mensaje del Sistema")
        End If
    End Sub

    ''' <summary>
    ''' Sends the CR's NoDoc, report type and total in words to the report form through
    ''' GlobalVariables, then opens that form modally.
    ''' </summary>
    Private Sub btnImprimir_Click(sender As Object, e As EventArgs) Handles btnImprimir.Click


        If (NoDoc.Text Is Nothing Or IsDBNull(NoDoc.Text) Or (NoDoc.Text = "")) Then
            MsgBox("Atención! No existe CR cargado para imprimir, Por favor carge CR para continuar.", vbInformation, "Mensaje del Sistema")
        Else
            GlobalVariables.varTipoReporte = "CONTRA RECIBOS"
            'Ligamos las variables de captura al Query de reporte
            GlobalVariables.NoDoc = CInt(Me.NoDoc.Text)

            ' TotalDoc holds currency-formatted text and is converted back with CDec before the
            ' amount is turned into words.
            GlobalVariables.MonedaTexto = ObtieneTCDOF.ImporteConLetra(CDec(TotalDoc.Text), Moneda.Text)

            Dim Frm As New FrmRepUniVCxP
            Frm.lblEncabezado.Text = "Reporte: Contra Recibo"
            Frm.Text = "Reporte: Contra Recibo"
            Frm.ShowDialog()
        End If
    End Sub

    Private Sub btnHistorial_Click(sender As Object, e As EventArgs) Handles btnHistorial.Click
        FrmContraRecList.Show()
    End Sub

    Private Sub btnRecalc_Click_1(sender As Object, e As EventArgs) Handles btnRecalc.Click
        TotalizaSalida()
    End Sub

    ''' <summary>
    ''' Sums TotalFac over the grid's data rows and counts them. TotalDoc and the count are set
    ''' first, then Tipo decides how the sum is split. For example, 1000 and 250.50 give a total of
    ''' 1250.50 and two invoices. For INSTALACIONES or MAQUINADOS, the whole sum goes to one total
    ''' and the other becomes plain "0.00"; for any other Tipo but GENERAL, both split totals keep
    ''' their old text.
    ''' </summary>
    Sub TotalizaSalida()
        Dim Suma As Double
        Dim Cuantos As Double
        For Each Columna As DataGridViewRow In DGVFacturas.Rows
            If Not Columna.IsNewRow Then
                ' Val reads the cell value as a number, and a null cell adds 0.
                Suma += Val(Columna.Cells("TotalFac").Value)
                Cuantos += 1
            End If
        Next
        TotalDoc.Text = Suma.ToString("C2")
        NumFacts.Text = Cuantos

        If Tipo.Text = "INSTALACIONES" Then
            TotalIns.Text = Suma.ToString("C2")
            TotalMaq.Text = "0.00"
        ElseIf Tipo.Text = "MAQUINADOS" Then
            TotalMaq.Text = Suma.ToString("C2")
            TotalIns.Text = "0.00"
        ElseIf Tipo.Text = "GENERAL" Then
            ' GENERAL lines are split by each SKU's percentages in SKUMaster.
            DivideTotales()
        End If
    End Sub


    ''' <summary>
    ''' Splits the grid's invoice totals between installation and machining using each SKU's PrcIns
    ''' and PrcMaq percentages. For example, an invoice of 1000 whose SKU has 60 and 40 adds 600 to
    ''' TotalIns and 400 to TotalMaq. A SKU missing from SKUMaster adds nothing, so the two totals
    ''' can be less than TotalDoc.
    ''' </summary>
    Sub DivideTotales()
        Dim Suma1 As Decimal
        Dim Suma2 As Decimal
        ' Primero recopilamos todos los SKUs del DataGridView
        Dim listaSKUs As New List(Of String)
        'Obtenemos la lista de SKUs de las facturas programadas para pago
        For Each fila As DataGridViewRow In DGVFacturas.Rows
            If Not fila.IsNewRow Then
                listaSKUs.Add(fila.Cells("NoSKU").Value.ToString())
            End If
        Next

        ' Si no hay SKUs, salimos de la sub-rutina
        If listaSKUs.Count = 0 Then
            TotalMaq.Text = "0.00"
            TotalIns.Text = "0.00"
            Exit Sub
        End If

        ' Construir la consulta SQL con un parámetro por SKU
        Dim nombresParam As New List(Of String)
        For i As Integer = 0 To listaSKUs.Count - 1
            nombresParam.Add("@sku" & i)
        Next
        Dim sql As String = "SELECT NoSKU, PrcIns, PrcMaq FROM SKUMaster WHERE NoSKU IN (" & String.Join(",", nombresParam) & ")"
        Dim dt As New DataTable

        ' Ejecutar la consulta una sola vez
        Using cnn As New SqlConnection(GlobalVariables.cstring)
            Using da As New SqlDataAdapter(sql, cnn)
                For i As Integer = 0 To listaSKUs.Count - 1
                    da.SelectCommand.Parameters.AddWithValue(nombresParam(i), listaSKUs(i))
                Next
                da.Fill(dt)
            End Using
        End Using
        ' Crear un Diccionario para acceso rápido a cada SKU
        Dim skuDict As New Dictionary(Of String, DataRow)
        For Each row As DataRow In dt.Rows
            skuDict(row("NoSKU").ToString()) = row
        Next

        ' Recorrer el DataGridView para sumar los totales proporcionales
        For Each fila As DataGridViewRow In DGVFacturas.Rows
            If Not fila.IsNewRow Then
                Dim noSKU As String = fila.Cells("NoSKU").Value.ToString()
                Dim totalFac As Decimal = CDec(fila.Cells("TotalFac").Value)

                If skuDict.ContainsKey(noSKU) Then
                    Dim skuRow As DataRow = skuDict(noSKU)
                    Dim nprcINS As Decimal = Convert.ToDecimal(skuRow("PrcIns"))
                    Dim nprcMAQ As Decimal = Convert.ToDecimal(skuRow("PrcMaq"))

                    ' The percentages are applied to each invoice's TotalFac and divided by 100.
                    ' They are not checked to add up to 100.
                    Suma1 += (nprcINS * totalFac) / 100
                    Suma2 += (nprcMAQ * totalFac) / 100
                End If
            End If
        Next
        ' Mostramos los resultados
        TotalIns.Text = Suma1.ToString("C2")
        TotalMaq.Text = Suma2.ToString("C2")
    End Sub

    ''' <summary>
    ''' On Enter, takes the text before the first '-' of the combo, for example "58-Provider" gives
    ''' 58, and loads that CR. Text that doesn't parse is ignored.
    ''' </summary>
    Private Sub CboBusCR_KeyDown(sender As Object, e As KeyEventArgs) Handles CboBusCR.KeyDown
        If (e.KeyCode = Keys.Return) Then
            Dim VarNumeroDoc As Integer
            If Not Integer.TryParse(CboBusCR.Text.Split("-")(0), VarNumeroDoc) Then Exit Sub
            CargaForm(VarNumeroDoc)
        End If
    End Sub

    ''' <summary>
    ''' Uses CInt instead of TryParse, so a text before '-' that isn't numeric raises an exception
    ''' here.
    ''' </summary>
    Private Sub CboBusCR_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles CboBusCR.SelectionChangeCommitted
        Dim VarNumeroDoc As Integer = CInt(CboBusCR.Text.Split("-")(0))
        CargaForm(VarNumeroDoc)
    End Sub
    ''' <summary>
    ''' Doubles any single quotes in the provider name before it goes into the criteria strings. It
    ''' then reloads the invoice combo with that provider's receptions in status Disponible and
    ''' clears the selection. Finally it shows the payment term and derives the scheduled date from
    ''' it.
    ''' </summary>
    Private Sub Proveedor_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles Proveedor.SelectionChangeCommitted
        Dim provSQL As String = Replace(Proveedor.Text, "'", "''")
        'cargamos el combo de facturas sin repetir
        LlenarComboCriterio(NoFactura, "RecepPed", "NoFactura", "Proveedor='" & provSQL & "' and EstatusCR='Disponible'", "NoFactura")
        NoFactura.SelectedIndex = -1
        'obtenemos los dias de credito
        Dim PlazoPago As Decimal
        ' The looked-up term goes through CDec and CStr, then back through Decimal.TryParse with
        ' currency style. If parsing fails, PlazoPago stays 0 and the date is blanked below.
        Decimal.TryParse(CStr(CDec(DLookupNum("Plazo", "Proveedores", "RazonSoc='" & provSQL & "'"))), NumberStyles.Currency, CultureInfo.CurrentCulture, PlazoPago)
        LblCredito.Visible = True
        LblCredito.Text = "Plazo de pago " & PlazoPago & " dias."
        If PlazoPago > 0 Then
            FechaProg.Format = DateTimePickerFormat.Short
            FechaProg.Value = Date.Today 'Ponemos la fech actual
            ' The scheduled date is today plus the term; for example, a term of 30 gives today
            ' plus 30 days. Each assignment can fire ValueChanged and recompute the week.
            FechaProg.Value = FechaProg.Value.AddDays(PlazoPago) 'Calculamos su fecha de pago
        Else
            FechaProg.Format = DateTimePickerFormat.Custom
            FechaProg.CustomFormat = " "
        End If
    End Sub
    ''' <summary>
    ''' Choosing a Tipo records the current user as Elaboro.
    ''' </summary>
    Private Sub Tipo_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles Tipo.SelectionChangeCommitted
        Elaboro.Text = GlobalVariables.varUsuarioAcceso
    End Sub

    ''' <summary>
    ''' Keeps Semana in step with the scheduled date, including changes made from code.
    ''' </summary>
    Private Sub FechaProg_ValueChanged(sender As Object, e As EventArgs) Handles FechaProg.ValueChanged
        ObtenerSemana()
    End Sub
    ''' <summary>
    ''' Looks up the week whose Desde to Hasta range contains the scheduled date, comparing the date
    ''' part only. If no range matches, ExecuteScalar returns Nothing and Convert.ToString makes
    ''' Semana empty.
    ''' </summary>
    Private Sub ObtenerSemana()
        Using cnn As New SqlConnection(GlobalVariables.cstring)
            cnn.Open()
            Dim varSQL As String = "SELECT IdSemana FROM Semanas WHERE @F BETWEEN Desde AND Hasta"
            Using cmd As New SqlCommand(varSQL, cnn)
                cmd.Parameters.Add("@F", SqlDbType.Date).Value = FechaProg.Value.Date
                Semana.Text = Convert.ToString(cmd.ExecuteScalar())
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Builds the CR's PDF through a report form that is never left visible. It then gathers the
    ''' provider's two stored mail addresses and fills the mail form's recipient, subject,
    ''' attachment and body, then opens that form modally.
    ''' </summary>
    Private Sub btnMail_Click(sender As Object, e As EventArgs) Handles btnMail.Click
        If (NoDoc.Text Is Nothing Or IsDBNull(NoDoc.Text) Or NoDoc.Text = "") Then
            MsgBox("Atención! No existe Contra-Recibo cargado para enviar. Por favor carge uno para continuar.", vbInformation, "Mensaje del Sistema")
            Exit Sub
        End If
        GlobalVariables.VarNombreForm = "Recepción"

        GlobalVariables.varTipoReporte = "CONTRA RECIBOS"
        GlobalVariables.NoDoc = CInt(NoDoc.Text)
        GlobalVariables.MonedaTexto = ObtieneTCDOF.ImporteConLetra(CDec(TotalDoc.Text), Moneda.Text)
        Dim FrmCR As New FrmRepUniVCxP
        FrmCR.lblEncabezado.Text = "Reporte: Contra Recibos"
        FrmCR.Text = "Reporte: Contra Recibos"
        ' Show raises the report form's Load before it is hidden. CreaPDFContraRec then runs on
        ' the loaded form.
        FrmCR.Show()
        FrmCR.Hide()
        FrmCR.CreaPDFContraRec()
        FrmCR.Close()
        'creamos la colección de correos
        Dim provSQL As String = Replace(Proveedor.Text, "'", "''")
        ' The single-quoted provider name is placed inside the criteria text, with its quotes
        ' doubled above.
        Dim mail1 As String = DLookup("email1", "proveedores", "razonsoc = '" & provSQL & "'")
        Dim mail2 As String = DLookup("email2", "proveedores", "razonsoc = '" & provSQL & "'")

        BuzonCompleto = ""
        ' If both addresses are set, the result is "first, second". If only one is set, that one
        ' is used, and if neither is set, the result is empty.
        If (mail1 <> "") Then
            BuzonCompleto = mail1
        End If
        If (mail2 <> "") Then
            BuzonCompleto = If(BuzonCompleto <> "", BuzonCompleto & ", " & mail2, mail2)
        End If

        ' The default frmMail instance is shown and hidden first, then its fields are cleared and
        ' refilled, and finally it is shown modally.
        frmMail.Show()
        frmMail.Hide()
        frmMail.Para.Text = ""
        frmMail.Asunto.Text = ""
        frmMail.Adjunto1.Text = ""
        frmMail.Mensaje.Text = ""

        frmMail.Para.Text = BuzonCompleto
        frmMail.Asunto.Text = " Contra Recibo No.: " & NoDoc.Text & " - de " & "EMPRESA DEMO"
        ' The attachment path is fixed except for NoDoc, which names the PDF file.
        frmMail.Adjunto1.Text = "C:\LORDEREL\PDFs\CR-" & NoDoc.Text & ".pdf"
        Dim Mensajero As String = "Buen dia estimado proveedor, adjunto al presente Contra Recibo de facturas recibidas. Favor de confirmar de recibido. " & vbCrLf & vbCrLf & vbCrLf &
                       "Depto. de Cuentas x Pagar" & vbCrLf &
                       "EMPRESA DEMO S DE RL DE CV" & vbCrLf &
                       "Tel. oficina: 555 000 0101 y 555 000 0102" & vbCrLf & vbCrLf &
                       "PD. Por favor responda este correo a la cuenta de: recepcion@empresa-demo.example, si no puede ver este documento adjunto favor de bajar el Acrobat Reader"
        frmMail.Mensaje.Text = Mensajero

        frmMail.ShowDialog()

    End Sub

    ''' <summary>
    ''' Loads a header by NoDoc, refusing while a new CR is unsaved and asking for access on first
    ''' use. It fills the same controls as ActualizarForm and also sets IdReg from the row. It then
    ''' loads the lines and applies the same PROGRAMADO-only editing rule.
    ''' </summary>
    Sub CargaForm(ByVal VarNumeroDoc As Integer)
        If (save) Then
            MsgBox("Atención! Hay un CR en proceso, Guarda o Cancela para continuar.", MsgBoxStyle.Information)
            Exit Sub
        End If
        If (PassReg = False) Then
            GlobalVariables.VarOpcion = "Contra Recibos"
            FrmAcceso.ShowDialog()
        Else
            GlobalVariables.VarClaveOK = True
        End If
        If (GlobalVariables.VarClaveOK = True) Then
            PassReg = True
            Dim cnn As New SqlConnection(GlobalVariables.cstring)
            ' VarNumeroDoc is an Integer, so only digits reach the concatenated SQL.
            Dim varSQL2 As String = "SELECT * FROM CxPag WHERE NoDoc=" & VarNumeroDoc
            Try
                Dim cmd As New SqlCommand(varSQL2, cnn)
                cnn.Open()
                Dim Lector As SqlDataReader = cmd.ExecuteReader
                If Lector.HasRows Then
                    Lector.Read()
                    IdReg.Text = Lector.Item("IdReg")
                    Capturo.Text = Lector.Item("Capturo")
                    NoDoc.Text = Lector.Item("NoDoc")
                    Fecha.Value = Lector.Item("Fecha")
                    Tipo.Text = Lector.Item("Tipo")
                    Proveedor.Text = Lector.Item("Proveedor")
                    ' The week lookup fired by this assignment is overwritten two lines later by
                    ' the stored Semana.
                    FechaProg.Value = Lector.Item("FechaProg")
                    Semana.Text = Lector.Item("Semana")
                    Elaboro.Text = Lector.Item("Elaboro")
                    Estatus.Text = Lector.Item("Estatus")
                    Facturas.Text = Lector.Item("Facturas")
                    SKUs.Text = Lector.Item("SKUs")
                    NumFacts.Text = Lector.Item("NumFacts")
                    TotalDoc.Text = Convert.ToDouble(Lector.Item("TotalDoc")).ToString("C2") ' Convertir a Double y formatear con 2 decimales
                    TotalMaq.Text = Convert.ToDouble(Lector.Item("TotalMaq")).ToString("C2")
                    TotalIns.Text = Convert.ToDouble(Lector.Item("TotalIns")).ToString("C2")
                    Moneda.Text = Lector.Item("Moneda")
                    Notas.Text = Lector.Item("Notas")

                    'Cargamos la informacion de las facturas
                    CargarDGVDatos()

                    'Si el estatus no es PROGRAMADO, deshabilitamos
                    If Estatus.Text <> "PROGRAMADO" Then
                        btnEliminar.Enabled = False 'Quitamos la opción de des-programar CR
                        btnGrabar.Enabled = False   'Quitamos Grabar
                        btnImprimir.Enabled = True  'habilitamos Imprimir
                        btnMail.Enabled = True
                        BloquearCR(True)
                        LblCredito.Visible = False
                    Else 'sino, habilitamos todos los controles
                        btnEliminar.Enabled = True
                        btnGrabar.Enabled = True   'habilitamos Grabar
                        btnImprimir.Enabled = True  'habilitamos Imprimir
                        btnMail.Enabled = True
                        BloquearCR(False)
                        LblCredito.Visible = False
                    End If

                End If
                Lector.Close()
                cmd.Dispose()
                cnn.Close()
            Catch ex As Exception
                MsgBox(ex.ToString, vbCritical)
            Finally
                cnn.Dispose()
            End Try
        Else
            ' A failed access check leaves the form exactly as it was.
            MsgBox("Contraseña incorrecta o usuario no autorizado", vbInformation, "Mensaje del Sistema")
        End If
    End Sub

End Class
