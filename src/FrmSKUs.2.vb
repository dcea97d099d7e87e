Imports System.Data.SqlClient

Partial Public Class FrmSKUs
    Inherits System.Windows.Forms.Form

    Private Sub PanelBarraTitulo_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles PanelBarraTitulo.MouseMove
        ReleaseCapture()
        ' WM_SYSCOMMAND with SC_MOVE plus the caption hit code starts the system move loop, so the
        ' borderless form can be dragged by this panel. ReleaseCapture must come first so the
        ' panel gives up the mouse.
        SendMessage(Me.Handle, &H112&, &HF012&, 0)

    End Sub
    Private Sub lblEmpresa_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles lblEmpresa.MouseMove
        ReleaseCapture()
        SendMessage(Me.Handle, &H112&, &HF012&, 0)

    End Sub
    Private Sub btnMinimizar_Click(sender As System.Object, e As System.EventArgs) Handles btnMinimizar.Click

        Me.WindowState = FormWindowState.Minimized

    End Sub
    Private Sub btnCerrar_Click(sender As Object, e As EventArgs) Handles btnCerrar.Click
        ' While a new record is in progress, the form cannot close until it is saved or cancelled.
        If save = True Then
            MsgBox("Atención! Hay una Orden de Compra en proceso, Guarda o Cancela para continuar.", vbInformation,)
            Exit Sub
        End If
        Me.Close()
        CerrarFormulario()
    End Sub
    Private Sub FrmSKUs_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Cleared on every load, so the first new record in each session of this form asks for
        ' access again.
        PassReg = False
        Me.KeyPreview = True
        save = False

        LlenarCombo(Cliente, "Clientes", "RazonSoc", "RazonSoc")

        TwoColCombo(CboBusSKU, "SKUMaster", "NoSKU", "CONCAT(NoSKU, '/',Cliente) AS DisplayText")

        If SKUFromHist = True Then

            ' One-shot flag. It is reset before loading so the next plain open starts blank and
            ' locked.
            SKUFromHist = False
            LimpiarCampos(Me)
            ActualizarForm(NoRegSKU)

        Else
            BloquearOC(True)
            LimpiarCampos(Me)

        End If

    End Sub
    Sub ActualizarForm(IdSKU As Integer)

        ' Set even when no row matches. In that case the other fields keep their cleared values.
        Id.Text = IdSKU
        Dim cnn As New SqlConnection(cstring)
        Dim strcomando As String

        strcomando = "Select * from SKUMaster where Id=" & IdSKU

        Try

            Dim com As New SqlCommand(strcomando, cnn)
            Dim registro As SqlDataReader

            cnn.Open()
            registro = com.ExecuteReader()
            If registro.HasRows Then
                registro.Read()

                NoReg.Text = registro.Item("NoReg")
                Capturo.Text = registro.Item("Capturo")
                Fecha.Value = registro.Item("Fecha")
                FechaEnt.Value = registro.Item("FechaEnt")
                Cliente.Text = registro.Item("Cliente")
                Direccion.Text = registro.Item("Direccion")
                Responsable.Text = registro.Item("Responsable")
                Proyecto.Text = registro.Item("Proyecto")
                NoCotizacion.Text = registro.Item("NoCotizacion")
                NoOrdenC.Text = registro.Item("NoOrdenC")
                TipoSKU.Text = registro.Item("TipoSKU")
                MonedaSKU.Text = registro.Item("MonedaSKU")
                NoSKU.Text = registro.Item("NoSKU")
                Aplicacion.Text = registro.Item("Aplicacion")
                ' FormatCurrency adds the culture's symbol and separators, e.g. 1234.5 becomes
                ' "$1,234.50". Anything reading these boxes back must parse currency text.
                Presupuesto.Text = FormatCurrency(registro.Item("Presupuesto"), 2)
                Utilizado.Text = FormatCurrency(registro.Item("Utilizado"), 2)
                Disponible.Text = FormatCurrency(registro.Item("Disponible"), 2)
                EstatusSKU.Text = registro.Item("EstatusSKU")
                NoFactura.Text = registro.Item("NoFactura")
                FechaFac.Text = registro.Item("FechaFac")
                MonedaOC.Text = registro.Item("MonedaOC")
                SubTotal.Text = FormatCurrency(registro.Item("SubTotal"), 2)
                Iva.Text = FormatCurrency(registro.Item("Iva"), 2)
                Total.Text = FormatCurrency(registro.Item("Total"), 2)
                PrcIva.Text = registro.Item("PrcIva")
                Notas.Text = registro.Item("Notas")
                PrcIns.Text = registro.Item("PrcIns")
                PrcMaq.Text = registro.Item("PrcMaq")
                Requisitor.Text = registro.Item("Requisitor")
                Consecutivo.Text = registro.Item("Consecutivo")
                CargarDGVDatos()

                ' Only these two statuses change what can be edited. Any other value leaves the
                ' enabled states as they were before.
                If EstatusSKU.Text = "ABIERTO" Then
                    btnGrabar.Enabled = True
                    btnAddReg.Enabled = True
                    btnDelReg.Enabled = True
                    Codigo.Enabled = True
                    btnCancelar.Enabled = True
                    btnImprimir.Enabled = True
                    btnMail.Enabled = True
                    btnCerrarSKU.Enabled = True
                    BloquearOC(False)
                    ' Must follow BloquearOC(False), which re-enables TipoSKU. The type is fixed
                    ' once the record exists.
                    TipoSKU.Enabled = False

                    ' The percentage fields apply only to the GENERAL type.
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
                    ' A closed record can still be printed, but nothing else.
                    btnImprimir.Enabled = True
                    btnMail.Enabled = False
                    btnCerrarSKU.Enabled = False
                    BloquearOC(True)
                End If

            End If
            registro.Close()
            com.Dispose()
            cnn.Close()

        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical,)

        End Try

    End Sub
    ''' <summary>
    ''' True disables and False enables the listed controls. Buttons not in the list, such as
    ''' btnGrabar, are set by each caller.
    ''' </summary>
    Public Sub BloquearOC(Bloquear As Boolean)
        Dim ctrl As Control
        Dim ControlesAfectados() As Object = {Fecha, FechaEnt, Cliente, Responsable, Proyecto, NoCotizacion, NoOrdenC, TipoSKU, MonedaSKU, NoSKU, Aplicacion,
            Presupuesto, Utilizado, Disponible, EstatusSKU, MonedaOC, btnAddReg, btnDelReg, DGVArticulos, btnSubTotal, btnIva0, btnIva16, BtnIva8, Requisitor}

        ' Each entry is cast to Control here, so every entry in the list must be a Control.
        For Each ctrl In ControlesAfectados
            ctrl.Enabled = Not Bloquear
        Next
    End Sub
    Private Sub btnNuevo_Click(sender As Object, e As EventArgs) Handles btnNuevo.Click
        If save = True Then
            MsgBox("Atención! Hay una captura de SKU en proceso, Guarda o Cancela para continuar.", vbInformation,)
            Exit Sub
        End If

        ' After one successful check, later new records in the same session of this form skip the
        ' dialog.
        If PassReg = False Then
            VarOpcion = "Gestión de SKUs"
            FrmAcceso.ShowDialog()
        Else

            VarClaveOK = True
        End If

        If VarClaveOK = True Then

            PassReg = True
            EditoRegSKU = False

            LimpiarCampos(Me)
            ' The data source must be removed first, because a bound DataGridView cannot clear its
            ' rows.
            DGVArticulos.DataSource = Nothing
            DGVArticulos.Columns.Clear()
            DGVArticulos.Rows.Clear()

            BloquearOC(False)

            Fecha.Value = Date.Today
            EstatusSKU.Text = "ABIERTO"
            FechaEnt.Format = DateTimePickerFormat.Custom
            ' A single-space format shows the delivery date as blank until a date is picked. Value
            ' still holds a date.
            FechaEnt.CustomFormat = " "
            Capturo.Text = varUsuarioAcceso
            ' The next number is the current maximum plus one, e.g. 57 gives 58.
            NoReg.Text = DMax("NoReg", "SKUMaster") + 1

            ' Creates the row at once with only Capturo and NoReg. SCOPE_IDENTITY returns the Id
            ' generated in this scope, and that Id becomes the form's Id.
            Dim strcomando As String = "INSERT INTO SKUMaster (Capturo, NoReg) VALUES(@Capturo, @NoReg) SELECT SCOPE_IDENTITY()"

            Try

                Dim cnn As New SqlConnection(cstring)
                Dim com As New SqlCommand(strcomando, cnn)

                cnn.Open()
                com.Parameters.AddWithValue("@Capturo", varUsuarioAcceso)
                com.Parameters.AddWithValue("@NoReg", CInt(NoReg.Text))
                Id.Text = com.ExecuteScalar()

                cnn.Close()
                com = Nothing

                btnGrabar.Enabled = True
                btnImprimir.Enabled = False
                btnCancelar.Enabled = True
                btnMail.Enabled = False
                btnCerrarSKU.Enabled = False
                ' Blocks new records and closing until the capture is saved or cancelled.
                save = True

                Cliente.Focus()

            Catch ex As Exception
                MsgBox(ex.ToString)

            End Try

        Else
            Dim n As String = "Mensaje del Sistema"
            MsgBox("Contraseña incorrecta o usuario no autorizado", vbInformation, n)

        End If

    End Sub

End Class
