Imports System.Globalization
Imports System.Net.Mail
Imports Microsoft.VisualBasic.Logging
Imports Microsoft.Reporting.WinForms
Imports System.Windows.Forms.ComboBox

Partial Public Class FrmRequisicion
    Inherits System.Windows.Forms.Form

#Region "Autorizar Compra"
    Private Sub AdminCompras_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles AdminCompras.KeyDown
        If e.KeyCode = Keys.Enter Then
            VarClaveOK = ObtenerClave("Admin. Compras", AdminCompras.Text)
            varUsuarioAcceso = DLookup("Usuario", "Claves", "Clave='" & Replace(AdminCompras.Text, "'", "''") & "' and Opcion='Admin. Compras'")
            Capturo.Text = varUsuarioAcceso
            QryInsUpDel("UPDATE Req SET " & "Capturo ='" & Replace(Capturo.Text, "'", "''") & "'" & " WHERE NoReq=" & NoReqSql() & "")
            If VarClaveOK = True Then
                BtnEliminar.Enabled = True
                BtnGrabar.Enabled = True
                btnImprimir.Enabled = True
                BtnDuplicar.Enabled = True
                BloquearOC(False)
                Estatus.Enabled = True
                btnProcesar.Enabled = True
            Else
                MsgBox("Password incorrecto o usuario no autorizado.", MsgBoxStyle.Information, "Mensaje del Sistema")
            End If
        End If
    End Sub
#End Region

#Region "Envio de Notificaciones"
    Private Sub btnProcesar_Click(sender As System.Object, e As System.EventArgs) Handles btnProcesar.Click
        If Estatus.Text = "LIBERADA" Then
            SolicitaAutorizacion()

            QryInsUpDel("UPDATE Req SET " &
            "Estatus ='" & Replace(Estatus.Text, "'", "''") & "'" & " WHERE NoReq=" & NoReqSql() & "")

        ElseIf Estatus.Text = "COTIZADA" Then
            SolicitaCotizacion()

            QryInsUpDel("UPDATE Req SET " &
          "Estatus ='" & Replace(Estatus.Text, "'", "''") & "'" & " WHERE NoReq=" & NoReqSql() & "")
        End If

    End Sub


    Public Sub SolicitaAutorizacion()
        If NoReq.Text Is Nothing Or IsDBNull(NoReq.Text) Or NoReq.Text = "" Then
            MsgBox("Atención! No existe Requisición de Compra para autorizar. Por favor carge una para continuar.", MsgBoxStyle.Information, "Mensaje del Sistema")
        Else
            VarNombreForm = "Requisición"
            varTipoReporte = "REQUISICION"
            GlobalVariables.NoReq = NoReq.Text
            Dim frm As New FrmRepUniVCom
            frm.lblEncabezado.Text = "Reporte: Requisición Electrónica"
            frm.Text = "Reporte: Requisición Electrónica"
            frm.Show()
            frm.Hide()
            frm.CreaPDFReq()
            frm.Close()

            BuzonCompleto = Trim(DLookup("Buzones", "Buzones", "Depto='AutRequisicion'"))

            frmMail.Show()
            frmMail.Hide()

            frmMail.Para.Text = ""
            frmMail.Asunto.Text = ""
            frmMail.Adjunto1.Text = ""
            frmMail.Mensaje.Text = ""

            frmMail.Para.Text = BuzonCompleto
            frmMail.Asunto.Text = "Notificación Mensajeria Interna - Requisición de Compra No.: " & GlobalVariables.NoReq
            frmMail.Adjunto1.Text = "C:" & "\" & "LORDEREL" & "\" & "PDFs" & "\" & "Requisición" & "-" & GlobalVariables.NoReq & ".pdf"
            Dim VarMensaje As String
            VarMensaje = "Buen dia, adjunto al presente Requisición de Compra para su autorización." & vbCrLf & vbCrLf & vbCrLf &
          "Mensajeria interna." & vbCrLf & "LORDEREL Ver. 2.0" & vbCrLf & vbCrLf &
          "PD. Por favor NO RESPONDA a este correo... solo es de carácter informativo, si no puede ver este documento favor de bajar el Acrobat Reader."
            frmMail.Mensaje.Text = VarMensaje

            frmMail.ShowDialog()

        End If

    End Sub

    Public Sub SolicitaCotizacion()
        If NoReq.Text Is Nothing Or IsDBNull(NoReq.Text) Or NoReq.Text = "" Then
            MsgBox("Atención! No existe Requisición de Compra para autorizar. Por favor carge una para continuar.", MsgBoxStyle.Information, "Mensaje del Sistema")
        Else
            VarNombreForm = "Requisición"
            varTipoReporte = "COTIZACION"
            GlobalVariables.NoReq = NoReq.Text
            Dim frm As New FrmRepUniVCom
            frm.lblEncabezado.Text = "Reporte: Solicitud de Cotización"
            frm.Text = "Reporte: Solicitud de Cotización"
            frm.Show()
            frm.Hide()
            frm.CreaPDFSolCotizacion()
            frm.Close()

            Dim VarSPC As String = DLookup("email1", "proveedores", "razonsoc = '" & Replace(Proveedor.Text, "'", "''") & "'")
            Dim VarGTC As String = DLookup("email2", "proveedores", "razonsoc = '" & Replace(Proveedor.Text, "'", "''") & "'")

            If VarSPC <> "" Then
                BuzonCompleto = VarSPC
            End If

            If VarGTC <> "" Then
                BuzonCompleto = VarSPC & ", " & VarGTC
            End If


            frmMail.Show()
            frmMail.Hide()

            frmMail.Para.Text = ""
            frmMail.Asunto.Text = ""
            frmMail.Adjunto1.Text = ""
            frmMail.Mensaje.Text = ""

            frmMail.Para.Text = BuzonCompleto
            frmMail.Asunto.Text = "Solicitud de Cotización - Solicitud No.: " & GlobalVariables.NoReq
            frmMail.Adjunto1.Text = "C:" & "\" & "LORDEREL" & "\" & "PDFs" & "\" & "Solicitud" & "-" & GlobalVariables.NoReq & ".pdf"
            Dim VarMensaje As String
            VarMensaje = "Buen dia estimado proveedor, adjunto al presente Solicitud de Cotización de los articulos contenidos en la requisición eletrónica adjunta." & vbCrLf & vbCrLf & vbCrLf &
          "Depto. de Compras" & vbCrLf & "FENLEVEX S DE RL DE CV" & vbCrLf & "Tel. oficina: 555 010 0100 y 555 010 0101" & vbCrLf & vbCrLf &
          "PD. Por favor responda este correo a la cuenta de: compras@empresa.example, si no puede ver este documento adjunto favor de bajar el Acrobat Reader"

            frmMail.Mensaje.Text = VarMensaje

            frmMail.ShowDialog()

        End If
    End Sub
#End Region

#Region "Envio de Notificaciones"

    Private Sub ClavePre_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles ClavePre.KeyDown

        If Estatus.Text = "LIBERADA" Or Estatus.Text = "RECHAZADA" Or Estatus.Text = "PRE-AUTORIZADA" Then
            If e.KeyCode = Keys.Enter Then

                VarClaveOK = ObtenerClave("Pre-Autorizar Requisiciones", ClavePre.Text)
                varUsuarioAcceso = DLookup("Usuario", "Claves", "Clave='" & Replace(ClavePre.Text, "'", "''") & "' and Opcion='Pre-Autorizar Requisiciones'")
                NombrePre.Text = varUsuarioAcceso
                QryInsUpDel("UPDATE Req SET " & "NombrePre ='" & Replace(NombrePre.Text, "'", "''") & "'" & " WHERE NoReq=" & NoReqSql() & "")

                If VarClaveOK = True Then
                    CboPre.Enabled = True
                    MotivoPre.Enabled = True
                    VarActivoCorreo = True
                Else
                    MsgBox("Password incorrecto o usuario no autorizado.", MsgBoxStyle.Information, "Mensaje del Sistema")
                End If
            End If
        ElseIf Estatus.Text = "AUTORIZADA" Then
            MessageBox.Show("Atención!, esta requisición ya fue AUTORIZADA y afectado el SKU, imposible continuar.", "Mensaje del Sistema", MessageBoxButtons.OK, MessageBoxIcon.Information)
            ClavePre.Text = ""
            Exit Sub
        Else
            MessageBox.Show("Atención!, Requisición NO LIBERADA por compras, imposible autorizar.", "Mensaje del Sistema", MessageBoxButtons.OK, MessageBoxIcon.Information)
            ClavePre.Text = ""
            Exit Sub
        End If

    End Sub

    Private Sub ClaveAut_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles ClaveAut.KeyDown


        If Estatus.Text = "LIBERADA" Or Estatus.Text = "RECHAZADA" Or Estatus.Text = "PRE-AUTORIZADA" Then
            If e.KeyCode = Keys.Enter Then

                VarClaveOK = ObtenerClave("Autorizar Requisiciones", ClaveAut.Text)
                varUsuarioAcceso = DLookup("Usuario", "Claves", "Clave='" & Replace(ClaveAut.Text, "'", "''") & "' and Opcion='Autorizar Requisiciones'")
                NombreAut.Text = varUsuarioAcceso
                QryInsUpDel("UPDATE Req SET " & "NombreAut ='" & Replace(NombreAut.Text, "'", "''") & "'" & " WHERE NoReq=" & NoReqSql() & "")

                If VarClaveOK = True Then
                    CboAut.Enabled = True
                    MotivoAut.Enabled = True
                    VarActivoCorreo = True
                Else
                    MsgBox("Password incorrecto o usuario no autorizado.", MsgBoxStyle.Information, "Mensaje del Sistema")
                End If
            End If
        ElseIf Estatus.Text = "AUTORIZADA" Then
            MessageBox.Show("Atención!, esta requisición ya fue AUTORIZADA y afectado el SKU, imposible continuar.", "Mensaje del Sistema", MessageBoxButtons.OK, MessageBoxIcon.Information)
            ClaveAut.Text = ""
            Exit Sub
        Else
            MessageBox.Show("Atención!, Requisición NO LIBERADA por compras, imposible autorizar.", "Mensaje del Sistema", MessageBoxButtons.OK, MessageBoxIcon.Information)
            ClaveAut.Text = ""
            Exit Sub
        End If


    End Sub

    Private Sub CboPre_SelectionChangeCommitted(sender As System.Object, e As System.EventArgs) Handles CboPre.SelectionChangeCommitted

        If VarActivoCorreo = True Then
            If CboPre.SelectedItem.ToString() = "NO" Then
                Estatus.Text = "RECHAZADA"
                MessageBox.Show("Atención!, Indique Mótivo de rechazo.", "Mensaje del Sistema", MessageBoxButtons.OK, MessageBoxIcon.Information)
                QryInsUpDel("UPDATE Req SET " & "CboPre ='" & "NO" & "'" & " WHERE NoReq=" & NoReqSql() & "")
                QryInsUpDel("UPDATE Req SET " & "Estatus ='" & "RECHAZADA" & "'" & " WHERE NoReq=" & NoReqSql() & "")
                VarActivoCorreo = False
                Exit Sub
            End If

            If CboPre.SelectedItem.ToString() = "SI" Then
                Estatus.Text = "PRE-AUTORIZADA"
                QryInsUpDel("UPDATE Req SET " & "CboPre ='" & "SI" & "'" & " WHERE NoReq=" & NoReqSql() & "")
                QryInsUpDel("UPDATE Req SET " & "Estatus ='" & "PRE-AUTORIZADA" & "'" & " WHERE NoReq=" & NoReqSql() & "")

                VarActivoCorreo = False

                If MsgBox("Requisición PRE-AUTORIZADA, desea enviar notificación al solicitante?", vbYesNo, "Mensaje del Sistema") = vbYes Then
                    VarNombreForm = "Requisición"

                    Dim Buzon() As String
                    Buzon = Solicitante.Text.Split("-")
                    BuzonCompleto = DLookup("email", "Departamentos", "Nombre = '" & Replace(Buzon(0), "'", "''") & "'")

                    FrmMailAviso.Show()
                    FrmMailAviso.Hide()

                    FrmMailAviso.Para.Text = ""
                    FrmMailAviso.Asunto.Text = ""
                    FrmMailAviso.Mensaje.Text = ""

                    FrmMailAviso.Para.Text = BuzonCompleto
                    FrmMailAviso.Asunto.Text = "Correspondencia Interna - Requisición No.: " & NoReq.Text & " " & "PRE-AUTORIZADA"
                    Dim VarMensaje As String
                    VarMensaje = "Buen dia, su requisición ha sido atendida, revise sus articulos autorizados." & vbCrLf & vbCrLf & vbCrLf &
                  "Mensajeria interna." & vbCrLf & "LORDEREL Ver. 2.0" & vbCrLf & vbCrLf &
                  "PD. Por favor NO RESPONDA a este correo, solo es de carácter informativo."

                    FrmMailAviso.Mensaje.Text = VarMensaje

                    FrmMailAviso.ShowDialog()

                End If
            End If
        End If
    End Sub

    Private Sub CboAut_SelectionChangeCommitted(sender As System.Object, e As System.EventArgs) Handles CboAut.SelectionChangeCommitted

        If VarActivoCorreo = True Then
            If CboAut.SelectedItem.ToString() = "NO" Then
                Estatus.Text = "RECHAZADA"
                MessageBox.Show("Atención!, Indique Mótivo de rechazo.", "Mensaje del Sistema", MessageBoxButtons.OK, MessageBoxIcon.Information)
                QryInsUpDel("UPDATE Req SET " & "CboAut ='" & "NO" & "'" & " WHERE NoReq=" & NoReqSql() & "")
                QryInsUpDel("UPDATE Req SET " & "Estatus ='" & "RECHAZADA" & "'" & " WHERE NoReq=" & NoReqSql() & "")
                VarActivoCorreo = False
                Exit Sub
            End If

            If CboAut.SelectedItem.ToString() = "SI" Then
                If (RevPreValidacion) = True Then
                    Estatus.Text = "AUTORIZADA"

                    QryInsUpDel("UPDATE Req SET " & "CboAut ='" & "SI" & "'" & " WHERE NoReq=" & NoReqSql() & "")
                    QryInsUpDel("UPDATE Req SET " & "Estatus ='" & "AUTORIZADA" & "'" & " WHERE NoReq=" & NoReqSql() & "")

                    AfectaSKU()
                    VarActivoCorreo = False

                    VarNombreForm = "Requisición"

                    Dim Buzon() As String
                    Buzon = Solicitante.Text.Split("-")

                    If MsgBox("Requisición AUTORIZADA, desea enviar notificación al solicitante?", vbYesNo, "Mensaje del Sistema") = vbYes Then
                        BuzonCompleto = DLookup("email", "Departamentos", "Nombre = '" & Replace(Buzon(0), "'", "''") & "'")

                        FrmMailAviso.Show()
                        FrmMailAviso.Hide()

                        FrmMailAviso.Para.Text = ""
                        FrmMailAviso.Asunto.Text = ""
                        FrmMailAviso.Mensaje.Text = ""

                        FrmMailAviso.Para.Text = BuzonCompleto
                        FrmMailAviso.Asunto.Text = "Correspondencia Interna - Requisición No.: " & NoReq.Text & " " & "AUTORIZADA"
                        Dim VarMensaje As String
                        VarMensaje = "Buen dia, su requisición ha sido atendida, revise sus articulos autorizados." & vbCrLf & vbCrLf & vbCrLf &
                      "Mensajeria interna." & vbCrLf & "LORDEREL Ver. 2.0" & vbCrLf & vbCrLf &
                      "PD. Por favor NO RESPONDA a este correo, solo es de carácter informativo."

                        FrmMailAviso.Mensaje.Text = VarMensaje

                        FrmMailAviso.ShowDialog()
                    End If

                ElseIf (RevPreValidacion) = False Then
                    VarActivoCorreo = False
                    QryInsUpDel("UPDATE Req SET " & "CboAut ='" & "" & "'" & " WHERE NoReq=" & NoReqSql() & "")
                    CboAut.Text = ""
                    MessageBox.Show("Atención!, Requisición con un total mayor a $1,000.00 dolares o $20,000.00 pesos REQUIERE PRE-AUTORIZACION.", "Mensaje del Sistema", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If

            End If
        End If

    End Sub

#End Region

#Region "Aprobaciones de Requisición"

    Public Sub ApruebaSKU()

        Dim NewTotal, Disp As Decimal
        Dim VarTC As Decimal = CDec(TC.Text)
        Dim VarMonedaSKU, VarMoneda As String

        If MonedaSKU.Text = "MXN" Then
            VarMonedaSKU = "PESOS - MXN"
        ElseIf MonedaSKU.Text = "USD" Then
            VarMonedaSKU = "DOLAR - USD"
        End If

        VarMoneda = Moneda.Text.Trim

        Decimal.TryParse(Total.Text, NumberStyles.Currency, CultureInfo.CurrentCulture, NewTotal)
        Decimal.TryParse(Disponible.Text, NumberStyles.Currency, CultureInfo.CurrentCulture, Disp)


        If VarMonedaSKU <> VarMoneda Then
            If VarMonedaSKU = "PESOS - MXN" AndAlso VarMoneda = "DOLAR - USD" Then
                NewTotal = NewTotal * VarTC
            ElseIf VarMonedaSKU = "DOLAR - USD" AndAlso VarMoneda = "PESOS - MXN" Then
                NewTotal = NewTotal / VarTC
            Else
                MessageBox.Show("Tipo de moneda no reconocido.", "Mensaje del Sistema")
                Exit Sub
            End If
        End If

        If NewTotal <= Disp Then
            AprobSKU.Text = "PERMITIDA"
            BtnGrabar.Enabled = True
        Else
            AprobSKU.Text = "EXCEDIDA"
            BtnGrabar.Enabled = False
            MsgBox("Atención!, el total de esta requisición EXCEDE el presupuesto disponible para este SKU!", MsgBoxStyle.Information, "Mensaje del Sistema")
        End If
    End Sub

    Public Sub AfectaSKU()

        Dim NewTotal, Disp, VarPresup As Decimal
        Dim VarTC As Decimal = CDec(TC.Text)
        Dim VarMonedaSKU, VarMoneda As String


        Dim VarPresupuestoSKU As Double = DLookupNum("Presupuesto", "SKUMaster", "NoSKU='" & Replace(NoSKU.Text, "'", "''") & "'")
        Presupuesto.Text = VarPresupuestoSKU.ToString("C2", CultureInfo.CurrentCulture)
        Dim VarDISPON As Double = DLookupNum("Disponible", "SKUMaster", "NoSKU='" & Replace(NoSKU.Text, "'", "''") & "'")
        Disponible.Text = VarDISPON.ToString("C2", CultureInfo.CurrentCulture)
        Dim VarUTILIZO As Decimal = DLookupNum("Utilizado", "SKUMaster", "NoSKU='" & Replace(NoSKU.Text, "'", "''") & "'")

        If MonedaSKU.Text = "MXN" Then
            VarMonedaSKU = "PESOS - MXN"
        ElseIf MonedaSKU.Text = "USD" Then
            VarMonedaSKU = "DOLAR - USD"
        End If

        VarMoneda = Moneda.Text.Trim

        Decimal.TryParse(Total.Text, NumberStyles.Currency, CultureInfo.CurrentCulture, NewTotal)
        Decimal.TryParse(Disponible.Text, NumberStyles.Currency, CultureInfo.CurrentCulture, Disp)
        Decimal.TryParse(Presupuesto.Text, NumberStyles.Currency, CultureInfo.CurrentCulture, VarPresup)

        If VarMonedaSKU <> VarMoneda Then
            If VarMonedaSKU = "PESOS - MXN" AndAlso VarMoneda = "DOLAR - USD" Then
                NewTotal = NewTotal * VarTC
            ElseIf VarMonedaSKU = "DOLAR - USD" AndAlso VarMoneda = "PESOS - MXN" Then
                NewTotal = NewTotal / VarTC
            Else
                MessageBox.Show("Tipo de moneda no reconocido.", "Mensaje del Sistema")
                Exit Sub
            End If
        End If

        If NewTotal <= Disp Then
            VarUTILIZO = VarUTILIZO + NewTotal
            Disp = Disp - NewTotal


            QryInsUpDel("UPDATE SKUMaster SET " & "Utilizado =" & VarUTILIZO & ", Disponible=" & Disp & " WHERE NoSKU='" & Replace(NoSKU.Text, "'", "''") & "'")
            QryInsUpDel("UPDATE Req SET " & "AprobSKU ='" & "PERMITIDA" & "', Presupuesto=" & VarPresup & ", Disponible=" & Disp & " WHERE NoReq=" & NoReqSql() & "")
            AprobSKU.Text = "PERMITIDA"

        Else
            QryInsUpDel("UPDATE Req SET " & "AprobSKU ='" & "EXCEDIDA" & "', Presupuesto=" & VarPresup & ", Disponible=" & Disp & " WHERE NoReq=" & NoReqSql() & "")
            AprobSKU.Text = "EXCEDIDA"
            MsgBox("Atención!, el total de esta requisición EXCEDE el presupuesto disponible para este SKU!", MsgBoxStyle.Information, "Mensaje del Sistema")
        End If


    End Sub

    Public Sub ReqRechazada()
        If MsgBox("Requisición RECHAZADA, desea enviar notificación al solicitante?", vbYesNo, "Mensaje del Sistema") = vbYes Then

            Dim Buzon() As String
            Buzon = Solicitante.Text.Split("-")

            BuzonCompleto = DLookup("email", "Departamentos", "Nombre = '" & Replace(Buzon(0), "'", "''") & "'")

            FrmMailAviso.Show()
            FrmMailAviso.Hide()

            FrmMailAviso.Para.Text = ""
            FrmMailAviso.Asunto.Text = ""
            FrmMailAviso.Mensaje.Text = ""

            FrmMailAviso.Para.Text = BuzonCompleto
            FrmMailAviso.Asunto.Text = "Correspondencia Interna - Requisición No.: " & NoReq.Text & " " & "RECHAZADA"
            Dim VarMensaje As String
            VarMensaje = "Buen dia, su requisición ha sido rechazada... revise su requisición para ver el mótivo." & vbCrLf & vbCrLf & vbCrLf &
          "Mensajeria interna." & vbCrLf & "LORDEREL Ver. 2.0" & vbCrLf & vbCrLf &
          "PD. Por favor NO RESPONDA a este correo, solo es de carácter informativo."
            FrmMailAviso.Mensaje.Text = VarMensaje

            FrmMailAviso.ShowDialog()

        End If

    End Sub

    Public Function RevPreValidacion() As Boolean
        If Moneda.Text = "DOLAR - USD" Then
            If Total.Text <= 1000 Then 'Dolares
                RevPreValidacion = True
            ElseIf Total.Text > 1000 And CboPre.Text = "NO" Then
                RevPreValidacion = False
            ElseIf Total.Text > 1000 And CboPre.Text = "SI" Then
                RevPreValidacion = True
            End If
        ElseIf Moneda.Text = "PESOS - MXN" Then
            If Total.Text <= 20000 Then 'Pesos
                RevPreValidacion = True
            ElseIf Total.Text > 20000 And CboPre.Text = "NO" Then
                RevPreValidacion = False
            ElseIf Total.Text > 20000 And CboPre.Text = "SI" Then
                RevPreValidacion = True
            End If
        End If

    End Function

    Private Function NoReqSql() As String
        Dim Valor As Long
        If Long.TryParse(NoReq.Text, NumberStyles.Integer, CultureInfo.InvariantCulture, Valor) Then
            Return Valor.ToString(CultureInfo.InvariantCulture)
        End If
        Return "NULL"
    End Function

#End Region

End Class
