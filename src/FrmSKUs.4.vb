Imports System.ComponentModel
Imports System.Data.SqlClient
Imports System.Globalization

Partial Public Class FrmSKUs
    Inherits System.Windows.Forms.Form

    Sub CalculaPresupuesto()
        Dim Total2 As Decimal = 0
        Dim Presupuesto2 As Decimal = 0
        Dim Utilizado2 As Decimal = 0
        Dim Disponible2 As Decimal = 0

        ' Currency style lets text already formatted with "C2" (symbol, group separators) parse
        ' back. If parsing fails, the value stays 0.
        Decimal.TryParse(Total.Text, NumberStyles.Currency, CultureInfo.CurrentCulture, Total2)
        ' Non-GENERAL codes get half the order total as budget. For example, a total of $10,000.00
        ' gives a budget of $5,000.00, and with $1,200.00 used, $3,800.00 is available.
        Presupuesto2 = Total2 * 0.5D
        Decimal.TryParse(Utilizado.Text, NumberStyles.Currency, CultureInfo.CurrentCulture, Utilizado2)
        Disponible2 = Presupuesto2 - Utilizado2

        ' For GENERAL the whole total is shown as budget and as available, whatever has been used.
        If TipoSKU.Text = "GENERAL" Then
            Presupuesto.Text = Total2.ToString("C2")
            Utilizado.Text = Utilizado2.ToString("C2")
            Disponible.Text = Total2.ToString("C2")
        Else
            Presupuesto.Text = Presupuesto2.ToString("C2")
            Utilizado.Text = Utilizado2.ToString("C2")
            Disponible.Text = Disponible2.ToString("C2")
        End If

    End Sub
    Private Sub btnAddReg_Click(sender As Object, e As EventArgs) Handles btnAddReg.Click

        'Validar que los controles no Esten Vacios.
        For Each ctrl As TextBox In {Codigo, Descripcion, Udm, Cantidad, Precio, Importe}
            If ctrl.Text Is Nothing Or IsDBNull(ctrl.Text) = True Or ctrl.Text = "" Then
                MsgBox("Atención! El campo " & ctrl.Tag & " es obligatorio.", vbInformation, "Mensaje del Sistema")
                Exit Sub
            End If
        Next

        Dim sSQL As String = ""
        ' The edit flag chooses between inserting a new line and updating an existing one. The
        ' update matches rows by IdSKU and Linea together.
        If EditoRegSKU = False Then
            sSQL = "INSERT INTO SKUDetalle (IdSKU, NoRegSKU, Linea, Codigo, Descripcion, Udm, Cantidad, Precio, Importe) " _
   & "VALUES (@IdSKU, @NoRegSKU, @Linea, @Codigo, @Descripcion, @Udm, @Cantidad, @Precio, @Importe)"
        ElseIf EditoRegSKU = True Then
            sSQL = "UPDATE SKUDetalle SET IdSKU=@IdSKU, NoRegSKU=@NoRegSKU, Linea=@Linea, Codigo=@Codigo, Descripcion=@Descripcion, " _
          & "Udm=@Udm, Cantidad=@Cantidad, Precio=@Precio, Importe=@Importe WHERE IdSKU =@IdSKU AND Linea=@Linea"
        End If

        Try
            Dim cnDet As New SqlConnection(cstring)
            Dim cmdDet As New SqlCommand(sSQL, cnDet)

            cnDet.Open()

            'Asignamos los valores a los parámetros de la consulta

            cmdDet.Parameters.AddWithValue("@IdSKU", Id.Text)
            cmdDet.Parameters.AddWithValue("@NoRegSKU", NoReg.Text)
            cmdDet.Parameters.AddWithValue("@Linea", Linea.Text)
            cmdDet.Parameters.AddWithValue("@Codigo", Codigo.Text)
            cmdDet.Parameters.AddWithValue("@Descripcion", Descripcion.Text)
            cmdDet.Parameters.AddWithValue("@Udm", Udm.Text)
            ' CDbl throws on non-numeric text. The Catch below then shows the error and nothing is
            ' saved.
            cmdDet.Parameters.AddWithValue("@Cantidad", CDbl(Cantidad.Text))
            cmdDet.Parameters.AddWithValue("@Precio", CDbl(Precio.Text))
            cmdDet.Parameters.AddWithValue("@Importe", CDbl(Importe.Text))

            'Ejecutamos la consulta

            cmdDet.ExecuteNonQuery()
            cnDet.Close()
            CargarDGVDatos()
            EditRegOCP = False

            'TOTALIZO PEDIDO
            TotalizaPedido()

            MsgBox("Atención! Partida agregada exitosamente.", vbInformation, "Mensaje del Sistema")
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
        ' The detail fields are cleared whether or not the save succeeded.
        LimpiarDet()

        'EJECUTA SUBTOTAL.
        btnSubTotal.PerformClick()

    End Sub

    Private Sub CboBusSKU_KeyDown(sender As Object, e As KeyEventArgs) Handles CboBusSKU.KeyDown

        If e.KeyCode = Keys.Enter Then
            Dim VarIDSKU As String
            ' The code key is the text before the first "/". Text without "/" is used whole.
            VarIDSKU = CboBusSKU.Text.Split("/")(0)
            CargaForm(VarIDSKU)
        End If

    End Sub
    Private Sub CboBusSKU_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles CboBusSKU.SelectionChangeCommitted
        Dim VarIDSKU As String
        VarIDSKU = CboBusSKU.Text.Split("/")(0)
        CargaForm(VarIDSKU)
    End Sub
    Public Sub CargaForm(ByVal VarIDSKU As String)
        ''Desbloquear el SKU.
        If PassReg = False Then
            VarOpcion = "Gestión de SKUs"
            FrmAcceso.ShowDialog()
        Else
            varClaveOK = True
        End If

        If varClaveOK = True Then
            PassReg = True

            Dim cn As New SqlConnection(cstring)

            Dim sSQL As String = "Select * from SKUMaster where NoSKU=@NoSKU"
            Try
                Dim cmd As New SqlCommand(sSQL, cn)
                cmd.Parameters.AddWithValue("@NoSKU", VarIDSKU)
                cn.Open()
                Dim dr As SqlDataReader
                dr = cmd.ExecuteReader()

                'Llenamos los controles del formulario con los datos del SKU
                If dr.HasRows = True Then
                    dr.Read()
                    Id.Text = dr("Id")
                    NoReg.Text = dr("NoReg")
                    Capturo.Text = dr("Capturo")
                    Fecha.Value = dr("Fecha")
                    FechaEnt.Value = dr("FechaEnt")

                    Cliente.Text = dr("Cliente")
                    Direccion.Text = dr("Direccion")
                    Responsable.Text = dr("Responsable")
                    Proyecto.Text = dr("Proyecto")

                    NoCotizacion.Text = dr("NoCotizacion")
                    NoOrdenC.Text = dr("NoOrdenC")

                    TipoSKU.Text = dr("TipoSKU")
                    MonedaSKU.Text = dr("MonedaSKU")
                    NoSKU.Text = dr("NoSKU")
                    Aplicacion.Text = dr("Aplicacion")

                    Presupuesto.Text = FormatCurrency(dr("Presupuesto"), 2)
                    Utilizado.Text = FormatCurrency(dr("Utilizado"), 2)
                    Disponible.Text = FormatCurrency(dr("Disponible"), 2)

                    EstatusSKU.Text = dr("EstatusSKU")

                    NoFactura.Text = dr("NoFactura")
                    FechaFac.Text = dr("FechaFac")

                    MonedaOC.Text = dr("MonedaOC")
                    SubTotal.Text = FormatCurrency(dr("SubTotal"), 2)
                    Iva.Text = FormatCurrency(dr("Iva"), 2)
                    Total.Text = FormatCurrency(dr("Total"), 2)
                    PrcIva.Text = dr("PrcIva")
                    Notas.Text = dr("Notas")

                    PrcIns.Text = dr("PrcIns")
                    PrcMaq.Text = dr("PrcMaq")

                    Requisitor.Text = dr("Requisitor")

                    Consecutivo.Text = dr("Consecutivo")

                    'Llamamos la función para el llenado del DGV.
                    CargarDGVDatos()

                    'ajustamos el estatus del SKU.

                    If EstatusSKU.Text = "ABIERTO" Then
                        btnGrabar.Enabled = True
                        btnAddReg.Enabled = True
                        btnDelReg.Enabled = True
                        Codigo.Enabled = True
                        btnCancelar.Enabled = True
                        btnImprimir.Enabled = True
                        btnMail.Enabled = True
                        btnCerrarSKU.Enabled = True
                        btnCerrarSKU.Text = "Cerrar SKU"
                        BloquearOC(False)
                        ' The type is locked on a loaded code because the code number was built
                        ' from it.
                        TipoSKU.Enabled = False
                        If TipoSKU.Text = "GENERAL" Then
                            PrcIns.Enabled = True
                            PrcMaq.Enabled = True
                        Else
                            PrcIns.Enabled = False
                            PrcMaq.Enabled = False
                        End If
                    ElseIf EstatusSKU.Text = "CERRADO" Then
                        btnGrabar.Enabled = False
                        btnAddReg.Enabled = False
                        btnDelReg.Enabled = False
                        Codigo.Enabled = False
                        btnCancelar.Enabled = False
                        btnImprimir.Enabled = True
                        btnMail.Enabled = False
                        btnCerrarSKU.Enabled = True
                        btnCerrarSKU.Text = "Abrir SKU"
                        ' A closed code can still be printed and reopened, but not edited or
                        ' mailed.
                        BloquearOC(True)
                    End If
                End If
                dr.Close()
                cmd.Dispose()
                cn.Close()

            Catch ex As Exception
                MsgBox(ex.ToString, vbCritical)

            End Try
        Else
            MsgBox("Contraseña incorrecta o usuario no autorizado", vbInformation, "Mensaje del Sistema")
        End If

    End Sub
    Private Sub TipoSKU_Validated(sender As Object, e As EventArgs) Handles TipoSKU.Validated

        If TipoSKU.Text Is Nothing Or IsDBNull(TipoSKU.Text) = True Or TipoSKU.Text = "" Then
            Exit Sub
        End If

        ''Validar que el Cliente tenga un valor
        If Cliente.Text Is Nothing Or IsDBNull(Cliente.Text) = True Or Cliente.Text = "" Then
            MsgBox("Atención!, primero seleccione un Cliente.", vbInformation, "Mensaje del Sistema")
            Cliente.Focus()
            TipoSKU.Text = ""
            Exit Sub
        End If

        'ASIGNAMOS EL CONSECUTIVO
        Dim Consecutivo2 As Integer = CInt(DMaxCriterio("Consecutivo", "SKUMaster", "Cliente='" & Cliente.Text.Replace("'", "''") & "'") + 1)
        ' A result of 1 starts the client's numbering at 2000.
        If Consecutivo2 = 1 Then
            Consecutivo.Text = 2000
        Else
            Consecutivo.Text = Consecutivo2
        End If

        'ASIGNAMOS EL ID
        Dim idSKU As String = DLookup("Id", "Clientes", "RazonSoc='" & Cliente.Text.Replace("'", "''") & "'")

        'ASIGNAMOS EL NoSKU EN BASE AL TipoSKU y el IidSKU
        If TipoSKU.Text = "INSTALACIONES" Then
            ' The code is prefix, client Id and consecutive with no separator. For example, client
            ' Id 15 with consecutive 2003 gives "INS-152003".
            NoSKU.Text = "INS-" & idSKU & Consecutivo.Text
            ' Single-type codes fix the split at 100/0 and lock both fields. Only GENERAL leaves
            ' them for the user.
            PrcIns.Text = 100
            PrcMaq.Text = 0
            PrcMaq.Enabled = False
            PrcIns.Enabled = False
        ElseIf TipoSKU.Text = "MAQUINADOS" Then
            NoSKU.Text = "MAQ-" & idSKU & Consecutivo.Text
            PrcMaq.Text = 100
            PrcIns.Text = 0
            PrcMaq.Enabled = False
            PrcIns.Enabled = False
        ElseIf TipoSKU.Text = "GENERAL" Then
            NoSKU.Text = "GEN-" & idSKU & Consecutivo.Text
            PrcMaq.Text = ""
            PrcIns.Text = ""
            PrcMaq.Enabled = True
            PrcIns.Enabled = True

            ' Focus goes to the first percentage, so its Leave check runs before moving on.
            PrcIns.Focus()
        End If
    End Sub

    Private Sub MonedaSKU_Validating(sender As Object, e As CancelEventArgs) Handles MonedaSKU.Validating

        ' Leaving the currency box always moves focus to Aplicacion.
        Aplicacion.Focus()

    End Sub

    Private Sub Codigo_Validated(sender As Object, e As EventArgs) Handles Codigo.Validated
        ' The next line number is the highest Linea of this code plus one. It is recalculated each
        ' time Codigo or Descripcion is validated.
        Linea.Text = CStr(DMaxCriterio("Linea", "SKUDetalle", "IdSKU='" & Id.Text.Replace("'", "''") & "'") + 1)
    End Sub

    Private Sub Descripcion_Validated(sender As Object, e As EventArgs) Handles Descripcion.Validated
        Linea.Text = CStr(DMaxCriterio("Linea", "SKUDetalle", "IdSKU='" & Id.Text.Replace("'", "''") & "'") + 1)
    End Sub

    Private Sub btnMail_Click(sender As Object, e As EventArgs) Handles btnMail.Click
        ' NoReg is filled only when a code is loaded, so an empty value means there is nothing to
        ' send.
        If NoReg.Text Is Nothing Or IsDBNull(NoReg.Text) = True Or NoReg.Text = "" Then
            MsgBox("Atención! No existe SKU cargado para enviar. Por favor carge una para continuar.", vbInformation, "Mensaje del Sistema")
            Exit Sub
        End If

        'SE GENERA EL DOCUMENTO PDF
        varTipoReporte = "SKU"
        ' The report reads the code from NoRegSKU, so it must be set before the report form is
        ' created.
        NoRegSKU = NoReg.Text
        Dim VarForm As New frmRepUniVMan
        VarForm.lblEncabezado.Text = "Reporte: SKU"
        VarForm.Text = "Reporte: SKU "
        ' Show raises the report form's Load before the PDF is built. Hide keeps it off screen.
        VarForm.Show()
        VarForm.Hide()

        VarForm.CreaPDFSKU()
        VarForm.Close()
        ''******************************************************************
        ''ENVIAR COMUNICACION MANUAL.
        If TipoSKU.Text = "INSTALACIONES" Then
            VarNombreForm = "SKU-INS"
            BuzonCompleto = Trim(DLookup("Buzones", "Buzones", "Depto='Instalaciones'"))
        ElseIf TipoSKU.Text = "MAQUINADOS" Then
            VarNombreForm = "SKU-MAQ"
            BuzonCompleto = Trim(DLookup("Buzones", "Buzones", "Depto='Maquinados'"))
        ElseIf TipoSKU.Text = "GENERAL" Then
            VarNombreForm = "SKU-GEN"
            BuzonCompleto = Trim(DLookup("Buzones", "Buzones", "Depto='General'"))
        End If

        ' Showing and hiding first loads the mail form. Its fields are then cleared so nothing
        ' from an earlier message remains.
        frmMail.Show()
        frmMail.Hide()
        frmMail.Para.Text = ""
        frmMail.Asunto.Text = ""
        frmMail.Adjunto1.Text = ""
        frmMail.Mensaje.Text = ""

        frmMail.Para.Text = BuzonCompleto
        frmMail.Asunto.Text = "Notificación Mensajeria Interna - SKU No.: " & NoSKU.Text
        ' The attachment path is built from NoSKU, so it follows the code number shown at send
        ' time.
        frmMail.Adjunto1.Text = "C:\LANSANOR-ERP\PDFs\SKU-" & NoSKU.Text & ".pdf"


        Dim varMensaje As String =
                            "Buen dia, adjunto al presente SKU generado en nuestro sistema ERP." & vbCrLf & vbCrLf &
                            vbCrLf &
                            "Mensajeria interna." & vbCrLf &
                            "LANSANOR-ERP Ver. 2.0" & vbCrLf & vbCrLf &
                            "PD. Por favor NO RESPONDA a este correo... solo es de carácter informativo, si no puede ver este documento favor de bajar el Acrobat Reader."

        frmMail.Mensaje.Text = varMensaje
        frmMail.ShowDialog()

    End Sub

    Private Sub btnAutPresupuesto_Click(sender As Object, e As EventArgs) Handles btnAutPresupuesto.Click
        FrmAumentoSKU.ShowDialog()

    End Sub

    Private Sub PrcIns_Leave(sender As Object, e As EventArgs) Handles PrcIns.Leave
        Dim varPrcIns As Decimal
        ' Zero, negative and non-numeric values are rejected. Focus returns to the box until a
        ' positive number is entered.
        If Decimal.TryParse(PrcIns.Text, varPrcIns) = False OrElse varPrcIns <= 0 Then
            MessageBox.Show("Atención!, El % de Instalaciones debe ser mayor que cero.", "Mensaje del Sistema")
            PrcIns.Focus()
            PrcIns.SelectAll()
            Exit Sub
        End If
    End Sub
    Private Sub PrcMaq_Leave(sender As Object, e As EventArgs) Handles PrcMaq.Leave
        Dim varPrcMaq As Decimal
        If Decimal.TryParse(PrcMaq.Text, varPrcMaq) = False OrElse varPrcMaq <= 0 Then
            MessageBox.Show("Atención!, El % de Maquinados debe ser mayor que cero.", "Mensaje del Sistema")
            PrcMaq.Focus()
            PrcMaq.SelectAll()
            Exit Sub
        End If
    End Sub

    Private Sub btnCerrarSKU_Click(sender As Object, e As EventArgs) Handles btnCerrarSKU.Click

        ' The same button closes an open code or reopens a closed one, depending on the current
        ' status.
        If EstatusSKU.Text = "ABIERTO" Then
            FrmCloseSKU.ShowDialog()
        ElseIf EstatusSKU.Text = "CERRADO" Then
            FrmOpenSKU.ShowDialog()
        End If

    End Sub

    Private Sub btnHistorial_Click(sender As Object, e As EventArgs) Handles btnHistorial.Click
        FrmSKUsHisto.Show()
    End Sub

    Private Sub PrcIns_KeyPress(sender As Object, e As KeyPressEventArgs) Handles PrcIns.KeyPress
        ' Both percentage boxes use the same keystroke filter.
        NumConFrac(sender, e)
    End Sub

    Private Sub PrcMaq_KeyPress(sender As Object, e As KeyPressEventArgs) Handles PrcMaq.KeyPress
        NumConFrac(sender, e)
    End Sub


End Class
