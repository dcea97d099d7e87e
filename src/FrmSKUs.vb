' Windows Forms screen for maintaining SKU records: a master row in SKUMaster and its numbered
' lines in SKUDetalle, which it can create, load, edit, delete, total, print and mail. Pressing
' New inserts a stub master row right away and keeps its identity Id, because every detail insert,
' update, renumbering and the final UPDATE are keyed by that Id. Lines go through the entry boxes
' into SKUDetalle, and the grid is reloaded from the database. Subtotal, tax and budget are then
' recomputed from the grid rows. State is shared through several flags. save blocks closing or
' starting another SKU while a capture is pending. PassReg keeps one password approval for the
' life of the form. The shared EditoRegSKU flag switches the add button between inserting and
' updating a line.
Imports System.Drawing.Text
Imports System.Security
Imports System.Text.Json
Imports BarcodeStandard
Imports Microsoft.ReportingServices.RdlExpressions.ExpressionHostObjectModel
Imports System.Data.SqlClient
Imports System.ComponentModel
Imports System.Globalization

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class FrmSKUs
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Bound through BindingSource1 to the SKUDetalle rows of the current Id. TotalizaPedido,
    ''' ReEnumeraLineas and the double-click editor all read their values from this grid rather than
    ''' from the database, so it must be reloaded after every change.
    ''' </summary>
    Friend WithEvents DGVArticulos As DataGridView
    Friend WithEvents NoOrdenC As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents MonedaSKU As System.Windows.Forms.ComboBox
    Friend WithEvents NoSKU As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Presupuesto As TextBox
    Friend WithEvents Label24 As Label
    Friend WithEvents Utilizado As TextBox
    Friend WithEvents Label25 As Label
    Friend WithEvents Disponible As TextBox
    Friend WithEvents Label26 As Label
    Friend WithEvents Label27 As Label
    Friend WithEvents Proyecto As TextBox
    Friend WithEvents Label28 As Label
    Friend WithEvents Responsable As TextBox
    Friend WithEvents Label29 As Label
    Friend WithEvents Label30 As Label
    Friend WithEvents FechaFac As TextBox
    Friend WithEvents Label31 As Label
    Friend WithEvents NoFactura As TextBox
    Friend WithEvents Codigo As TextBox
    Friend WithEvents Descripcion As TextBox
    Friend WithEvents btnCerrarSKU As Button
    Friend WithEvents btnAutPresupuesto As Button
    Friend WithEvents Label32 As Label
    Friend WithEvents Aplicacion As ComboBox
    Friend WithEvents btnMail As Button
    ''' <summary>
    ''' Per-client sequence number set by TipoSKU_Validated; it is appended to NoSKU and saved with
    ''' CInt.
    ''' </summary>
    Friend WithEvents Consecutivo As TextBox
    ''' <summary>
    ''' Percentage fields: fixed at 100/0 and disabled for INSTALACIONES and MAQUINADOS, editable
    ''' only for GENERAL, and converted with CDec on save.
    ''' </summary>
    Friend WithEvents PrcIns As TextBox
    Friend WithEvents PrcMaq As TextBox
    Friend WithEvents Label23 As Label
    Friend WithEvents Label33 As Label
    Friend WithEvents Requisitor As TextBox
    Friend WithEvents Label34 As Label
    ''' <summary>
    ''' Holds "ABIERTO" or "CERRADO"; both loaders choose which buttons are enabled from this text
    ''' alone.
    ''' </summary>
    Friend WithEvents EstatusSKU As TextBox

    Dim Ds As DataSet
    ''' <summary>
    ''' True from a successful New until a successful save or deletion; while set, closing the form
    ''' and starting another SKU are refused.
    ''' </summary>
    Public save As Boolean
    ''' <summary>
    ''' Once a password is accepted, every later guarded action on this form instance skips
    ''' FrmAcceso and sets VarClaveOK directly; Load resets it.
    ''' </summary>
    Dim PassReg As Boolean
    ''' <summary>
    ''' Recipient list looked up in btnMail_Click; if TipoSKU matches none of the three types, the
    ''' value from the previous send is reused.
    ''' </summary>
    Dim BuzonCompleto As String
    ''' <summary>
    ''' Native calls used only by the two MouseMove handlers that drag the form by its title panel
    ''' and company label.
    ''' </summary>
    Private Declare Sub ReleaseCapture Lib "user32.Dll" Alias "ReleaseCapture" ()
    Private Declare Sub SendMessage Lib "user32.Dll" Alias "SendMessage" (ByVal hWnd As IntPtr, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As Integer)

    Sub New()
        save = False
        InitializeComponent()
    End Sub

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    ''' <summary>
    ''' Only a left-button move is passed on; ReleaseCapture frees the mouse from the panel before
    ''' the message is sent to the form's own handle.
    ''' </summary>
    Private Sub PanelBarraTitulo_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles PanelBarraTitulo.MouseMove
        If e.Button <> MouseButtons.Left Then Exit Sub
        ReleaseCapture()
        SendMessage(Me.Handle, &H112&, &HF012&, 0)

    End Sub
    ''' <summary>
    ''' Same drag behaviour as the title panel, so grabbing the company label also moves the form.
    ''' </summary>
    Private Sub lblEmpresa_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles lblEmpresa.MouseMove
        If e.Button <> MouseButtons.Left Then Exit Sub
        ReleaseCapture()
        SendMessage(Me.Handle, &H112&, &HF012&, 0)

    End Sub
    Private Sub btnMinimizar_Click(sender As System.Object, e As System.EventArgs) Handles btnMinimizar.Click

        Me.WindowState = FormWindowState.Minimized

    End Sub
    Private Sub btnCerrar_Click(sender As Object, e As EventArgs) Handles btnCerrar.Click
        ' A capture started with New and not yet saved or cancelled keeps the form open.
        If save = True Then
            MsgBox("Atención! Hay una Orden de Compra en proceso, Guarda o Cancela para continuar.", vbInformation,)
            Exit Sub
        End If
        Me.Close()
        CerrarFormulario()
    End Sub
    ''' <summary>
    ''' Every opening resets the password cache and the pending-capture flag, then fills the client
    ''' list and the search combo.
    ''' </summary>
    Private Sub FrmSKUs_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        PassReg = False
        Me.KeyPreview = True
        save = False

        LlenarCombo(Cliente, "Clientes", "RazonSoc", "RazonSoc")

        ' The search list shows "NoSKU/Cliente"; both search handlers split on "/" and keep the
        ' first part, so "INS-72001/CLIENTE X" loads NoSKU "INS-72001".
        TwoColCombo(CboBusSKU, "SKUMaster", "NoSKU", "CONCAT(NoSKU, '/',Cliente) AS DisplayText")

        ' The flag is cleared before loading, so a later plain opening of the form starts empty
        ' and locked instead of reloading the same record.
        If SKUFromHist = True Then

            SKUFromHist = False
            LimpiarCampos(Me)
            ActualizarForm(NoRegSKU)

        Else
            BloquearOC(True)
            LimpiarCampos(Me)

        End If

    End Sub
    ''' <summary>
    ''' Loads one SKU by its master Id without asking for a password and sets the buttons by status.
    ''' A NULL column makes its Text assignment throw; the Catch reports it, and the fields after it
    ''' keep their previous values.
    ''' </summary>
    Sub ActualizarForm(IdSKU As Integer)

        ' Id is written first because CargarDGVDatos, called further down, reads the lines by
        ' Id.Text.
        Id.Text = IdSKU
        ' A line edit left unfinished on the previous SKU does not carry over to this one.
        EditoRegSKU = False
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
                ' Money fields are shown with a currency sign; btnGrabar's CDbl and
                ' CalculaPresupuesto's currency parsing turn this text back into numbers.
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
                ' Runs after Id.Text is set and before the status check, so the grid always shows
                ' the lines of the record just read.
                CargarDGVDatos()

                ' An open SKU is fully editable except its type, which stays locked because
                ' revalidating it would regenerate Consecutivo and NoSKU.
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
                    TipoSKU.Enabled = False

                    ' Only a GENERAL SKU lets the user split the percentages; the other two types
                    ' keep the fixed 100/0 values.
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
                    btnCerrarSKU.Enabled = False
                    BloquearOC(True)
                End If

            End If
            registro.Close()
            com.Dispose()
            cnn.Close()

        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical,)

        Finally
            cnn.Dispose()
        End Try

    End Sub
    ''' <summary>
    ''' Enables or disables a fixed set of header fields, the line buttons, the grid and the tax
    ''' buttons together. btnGrabar, Codigo, PrcIns and PrcMaq are not in this set, so callers
    ''' switch those themselves.
    ''' </summary>
    Public Sub BloquearOC(Bloquear As Boolean)
        Dim ctrl As Control
        Dim ControlesAfectados() As Object = {Fecha, FechaEnt, Cliente, Responsable, Proyecto, NoCotizacion, NoOrdenC, TipoSKU, MonedaSKU, NoSKU, Aplicacion,
            Presupuesto, Utilizado, Disponible, EstatusSKU, MonedaOC, btnAddReg, btnDelReg, DGVArticulos, btnSubTotal, btnIva0, btnIva16, BtnIva8, Requisitor}

        For Each ctrl In ControlesAfectados
            ctrl.Enabled = Not Bloquear
        Next
    End Sub
    ''' <summary>
    ''' Starts a new SKU. It needs no pending capture and an approved password. It then clears the
    ''' form and inserts a stub master row whose Id all later steps use.
    ''' </summary>
    Private Sub btnNuevo_Click(sender As Object, e As EventArgs) Handles btnNuevo.Click
        If save = True Then
            MsgBox("Atención! Hay una captura de SKU en proceso, Guarda o Cancela para continuar.", vbInformation,)
            Exit Sub
        End If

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
            ' The grid is unbound before Rows.Clear, because rows cannot be cleared while the grid
            ' is data-bound.
            DGVArticulos.DataSource = Nothing
            DGVArticulos.Columns.Clear()
            DGVArticulos.Rows.Clear()

            BloquearOC(False)

            Fecha.Value = Date.Today
            EstatusSKU.Text = "ABIERTO"
            ' A single-space custom format shows an empty date box; FechaEnt_MouseDown switches it
            ' back to a visible date.
            FechaEnt.Format = DateTimePickerFormat.Custom
            FechaEnt.CustomFormat = " "
            Capturo.Text = varUsuarioAcceso
            ' Next register number is the current maximum plus one, for example 41 becomes 42.
            NoReg.Text = DMax("NoReg", "SKUMaster") + 1

            ' The INSERT and SELECT SCOPE_IDENTITY() run as one batch, so ExecuteScalar returns
            ' the identity just created. That value goes into Id.Text and becomes the key for the
            ' lines and the final UPDATE.
            Dim strcomando As String = "INSERT INTO SKUMaster (Capturo, NoReg) VALUES(@Capturo, @NoReg) SELECT SCOPE_IDENTITY()"

            Try

                Using cnn As New SqlConnection(cstring)
                Dim com As New SqlCommand(strcomando, cnn)

                cnn.Open()
                com.Parameters.AddWithValue("@Capturo", varUsuarioAcceso)
                com.Parameters.AddWithValue("@NoReg", CInt(NoReg.Text))
                Id.Text = com.ExecuteScalar()

                cnn.Close()
                com = Nothing
                End Using

                btnGrabar.Enabled = True
                btnImprimir.Enabled = False
                btnCancelar.Enabled = True
                btnMail.Enabled = False
                btnCerrarSKU.Enabled = False
                ' The stub row already exists, so from here the user must either save or cancel.
                ' btnCancelar accepts the stub because its status is ABIERTO and an empty
                ' Utilizado counts as zero.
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


    ''' <summary>
    ''' Requires a loaded record, then hands the report type and register number to the report
    ''' dialog through the shared variables before showing it modally.
    ''' </summary>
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

    ''' <summary>
    ''' Saves the header in four steps: required fields, at least one detail line, password, then a
    ''' full UPDATE by Id. Each failed step stops with a message and leaves save set.
    ''' </summary>
    Private Sub btnGrabar_Click(sender As Object, e As EventArgs) Handles btnGrabar.Click
        Dim Ctrl As Control
        For Each Ctrl In {Fecha, FechaEnt, Cliente, Responsable, Proyecto, NoCotizacion, NoOrdenC, TipoSKU, MonedaSKU, NoSKU, Aplicacion, Presupuesto, Utilizado, Disponible, EstatusSKU, MonedaOC, Requisitor, PrcIns, PrcMaq}
            ' The " " comparison catches FechaEnt when it still shows the blank custom format. In
            ' that state its Text is a single space even though Value holds a date.
            If Ctrl.Text = Nothing Or IsDBNull(Ctrl.Text) Or Ctrl.Text = "" Or Ctrl.Text = " " Then
                ' The message names the field through its Tag, so each listed control needs a
                ' readable Tag.
                MsgBox("Atención! El campo " & Ctrl.Tag & " es obligatorio.", MsgBoxStyle.Information, "Mensaje del sistema")
                Ctrl.Focus()
                Exit Sub
            End If

        Next

        ' Counts SKUDetalle rows whose IdSKU equals the master Id; a header with no lines is never
        ' saved.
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
                Using cn As New SqlClient.SqlConnection(cstring)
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
                ' These fields hold currency-formatted text. CDbl converts it back, and text that
                ' fails to convert throws into the Catch before ExecuteNonQuery, so nothing is
                ' written.
                cmd.Parameters.AddWithValue("@Presupuesto", CDbl(Presupuesto.Text))
                cmd.Parameters.AddWithValue("@Utilizado", CDbl(Utilizado.Text))
                cmd.Parameters.AddWithValue("@Disponible", CDbl(Disponible.Text))
                cmd.Parameters.AddWithValue("@EstatusSKU", EstatusSKU.Text)
                cmd.Parameters.AddWithValue("@PrcIva", PrcIva.Text)
                cmd.Parameters.AddWithValue("@MonedaOC", MonedaOC.Text)
                cmd.Parameters.AddWithValue("@Subtotal", CDbl(SubTotal.Text))
                cmd.Parameters.AddWithValue("@Iva", CDbl(Iva.Text))
                cmd.Parameters.AddWithValue("@Total", CDbl(Total.Text))
                cmd.Parameters.AddWithValue("@Notas", Notas.Text)

                ' CDec here and CInt on Consecutivo below throw on empty text. The required-field
                ' loop covers the percentages, and TipoSKU_Validated fills Consecutivo.
                cmd.Parameters.AddWithValue("@PrcIns", CDec(PrcIns.Text))
                cmd.Parameters.AddWithValue("@PrcMaq", CDec(PrcMaq.Text))
                cmd.Parameters.AddWithValue("@Requisitor", Requisitor.Text)
                cmd.Parameters.AddWithValue("@Consecutivo", CInt(Consecutivo.Text))
                cmd.Parameters.AddWithValue("@Id", Id.Text)

                cmd.ExecuteNonQuery()

                cn.Close()
                End Using

                ' After a successful save the pending-capture flag is cleared and printing,
                ' mailing and closing become available.
                save = False
                btnImprimir.Enabled = True
                btnMail.Enabled = True
                btnCerrarSKU.Enabled = True
                ' The search list is rebuilt so a new or renamed NoSKU can be found right away.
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
        ' A left click shows the date and resets it to today, even when a stored date was loaded.
        ' A right click blanks the box again, but Value keeps its date.
        Select Case e.Button()
            Case Windows.Forms.MouseButtons.Left
                FechaEnt.Format = DateTimePickerFormat.Short
                FechaEnt.Value = Date.Today
            Case Windows.Forms.MouseButtons.Right
                FechaEnt.Format = DateTimePickerFormat.Custom
                FechaEnt.CustomFormat = " "
        End Select
    End Sub

    ''' <summary>
    ''' Reloads the grid with the SKUDetalle rows of Id.Text, ordered by Linea, then formats the
    ''' columns. Errors are shown and the previous grid binding stays.
    ''' </summary>
    Public Sub CargarDGVDatos()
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
            ' Mono would keep an old position past the end of a shorter list.
            BindingSource1.Position = 0
            ' Binding to the table's DefaultView keeps the query's Linea order as the row order,
            ' which ReEnumeraLineas relies on.
            BindingSource1.DataSource = ds.Tables(0).DefaultView
            'Llenamos el DataGridView
            DGVArticulos.DataSource = BindingSource1
            'Mostramos solo algunos Columnas
            DGVArticulos.Columns(0).Visible = False
            ' The first three table columns are hidden by position, and FormatoFilas titles
            ' positions 3 to 9. Both therefore depend on SKUDetalle keeping its column order.
            DGVArticulos.Columns(1).Visible = False
            DGVArticulos.Columns(2).Visible = False



            'Alineamos los datos a la Derecha
            DGVArticulos.Columns("Linea").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            ' F2 shows a quantity of 3 as "3.00"; C2 shows 37.5 as a currency amount with two
            ' decimals.
            DGVArticulos.Columns("Cantidad").DefaultCellStyle.Format = "F2"
            DGVArticulos.Columns("Cantidad").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            DGVArticulos.Columns("Precio").DefaultCellStyle.Format = "C2"
            DGVArticulos.Columns("Precio").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            DGVArticulos.Columns("Importe").DefaultCellStyle.Format = "C2"
            DGVArticulos.Columns("Importe").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

            ' Called only after binding, since it addresses columns that exist only once the
            ' DataSource is set; an empty result still creates them from the schema.
            FormatoFilas()
            conn.Close()
            cmd = Nothing
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            conn.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Widths are set by column name and headers by position, so a reordered table would give the
    ''' right widths but the wrong titles.
    ''' </summary>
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
        ' The log note is built before any check or clearing, so it keeps the values that
        ' LimpiarCampos wipes later.
        Dim varNote As String = "No. de Reg.: " & NoReg.Text & " No. SKU: " & NoSKU.Text & " Fecha eliminación: " & Date.Today.ToString("dd/MM/yyyy") & " Cliente: " & Cliente.Text

        If NoReg.Text = Nothing Or IsDBNull(NoReg.Text) Or NoReg.Text = "" Then
            MsgBox("Atención! Cargue un registro para continuar.", MsgBoxStyle.Information, "Mensaje del Sistema")
            Exit Sub
        End If

        ' Only open SKUs can be deleted.
        If EstatusSKU.Text <> "ABIERTO" Then
            MsgBox("Atención! Este SKU no puede ser Eliminado.", MsgBoxStyle.Information, "Mensaje del Sistema")
            Exit Sub
        End If

        ' An empty Utilizado, as on a stub just created by New, is treated as zero so it can be
        ' deleted.
        If Utilizado.Text = Nothing Or IsDBNull(Utilizado.Text) Or Utilizado.Text = "" Then
            Utilizado.Text = 0
        End If

        ' Any amount already used, for example "$0.01", blocks deletion.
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

                    ' The lines are deleted before the master row, on one open connection, and
                    ' each statement is keyed by the register number.
                    SqlDelMas = "DELETE FROM SKUMaster WHERE NoReg=@NoReg"
                    SqlDelDet = "DELETE FROM SKUDetalle WHERE NoRegSKU=@NoRegSKU"


                    Using cn As New SqlClient.SqlConnection(cstring)
                        cn.Open()
                        Using cmd As New SqlClient.SqlCommand(SqlDelDet, cn)
                            cmd.Parameters.AddWithValue("NoRegSKU", NoReg.Text)
                            cmd.ExecuteNonQuery()
                        End Using
                        Using cmd As New SqlClient.SqlCommand(SqlDelMas, cn)
                            cmd.Parameters.AddWithValue("NoReg", NoReg.Text)
                            cmd.ExecuteNonQuery()
                        End Using
                    End Using

                    ' The deletion is logged with the user and the note captured at the start.
                    CreaBitacora(varUsuarioAcceso, "SKUs", "Eliminar KU", varNote)

                    ' The form returns to the empty, locked state of a fresh opening, with only
                    ' New active.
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

    ''' <summary>
    ''' Pressing Enter in Cliente loads that client's quotations into NoCotizacion and rebuilds the
    ''' address. Single quotes are doubled for the criteria string, so O'BRIEN is sent as O''BRIEN.
    ''' </summary>
    Private Sub Proveedor_KeyDown(sender As Object, e As KeyEventArgs) Handles Cliente.KeyDown
        If e.KeyCode = Keys.Enter Then
            If Not (Cliente.Text = Nothing Or IsDBNull(Cliente.Text) Or Cliente.Text = "") Then
                LlenarComboCriterio(NoCotizacion, "CotizacionMaster", "NoCot", "Cliente='" + Replace(Cliente.Text, "'", "''") + "'", "NoCot")
                NoCotizacion.Text = ""
                ArmaDireccion()
                ' Moving focus out of Cliente also raises Cliente.Validated, which repeats these
                ' same steps.
                Responsable.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same steps as the Enter key, run whenever Cliente loses focus with a value.
    ''' </summary>
    Private Sub Proveedor_Validated(sender As Object, e As EventArgs) Handles Cliente.Validated
        If Not (Cliente.Text = Nothing Or IsDBNull(Cliente.Text) Or Cliente.Text = "") Then
            LlenarComboCriterio(NoCotizacion, "CotizacionMaster", "NoCot", "Cliente='" + Replace(Cliente.Text, "'", "''") + "'", "NoCot")
            NoCotizacion.Text = ""
            ArmaDireccion()
            Responsable.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Builds the client address from seven separate lookups on RazonSoc as three lines. Street,
    ''' number and COL. colonia form the first, city, state and CP code the second, and the phone
    ''' the third.
    ''' </summary>
    Public Sub ArmaDireccion()
        Dim lvCalle, lvNumero, lvColonia, lvCiudad, lvCp, lvEstado, lvTelefono As String

        lvCalle = DLookup("Calle", "Clientes", "RazonSoc='" & Replace(Cliente.Text, "'", "''") & "'")
        lvNumero = DLookup("Numero", "Clientes", "RazonSoc='" & Replace(Cliente.Text, "'", "''") & "'")
        lvColonia = DLookup("Colonia", "Clientes", "RazonSoc='" & Replace(Cliente.Text, "'", "''") & "'")
        lvCiudad = DLookup("Ciudad", "Clientes", "RazonSoc='" & Replace(Cliente.Text, "'", "''") & "'")
        lvCp = DLookup("CodPos", "Clientes", "RazonSoc='" & Replace(Cliente.Text, "'", "''") & "'")
        lvEstado = DLookup("Estado", "Clientes", "RazonSoc='" & Replace(Cliente.Text, "'", "''") & "'")
        lvTelefono = DLookup("Telefono1", "Clientes", "RazonSoc='" & Replace(Cliente.Text, "'", "''") & "'")

        ' For example street "AV. UNO", number "10" and colonia "CENTRO" give the first line "AV.
        ' UNO 10 COL. CENTRO".
        Direccion.Text = lvCalle & " " & lvNumero & " COL. " & lvColonia & vbCrLf & lvCiudad & ", " & lvEstado & " CP " & lvCp & vbCrLf & lvTelefono

        NoCotizacion.Focus()
    End Sub

    ''' <summary>
    ''' Key filtering is delegated to NumConFrac, the same routine used by Precio, PrcIns and
    ''' PrcMaq.
    ''' </summary>
    Private Sub Cantidad_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Cantidad.KeyPress
        Call NumConFrac(sender, e)
    End Sub

    ''' <summary>
    ''' Enter and losing focus both recompute Importe and move to Precio, so the amount is current
    ''' whichever way the user leaves.
    ''' </summary>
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

    ''' <summary>
    ''' Leave runs before Validated, so by now Precio already holds currency text, which
    ''' CalcularImporte parses with the currency style.
    ''' </summary>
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

    ''' <summary>
    ''' Shows the price as currency when focus leaves. The plain parse rejects text that still has a
    ''' currency sign, so anything not plainly numeric becomes zero; typed 1234.5 becomes a
    ''' two-decimal currency amount.
    ''' </summary>
    Private Sub Precio_Leave(sender As Object, e As EventArgs) Handles Precio.Leave
        Dim valorPrecio As Decimal
        If Decimal.TryParse(Precio.Text, valorPrecio) Then
            Precio.Text = valorPrecio.ToString("C2")
        Else
            Precio.Text = Decimal.Zero.ToString("C2")
        End If
    End Sub

    ''' <summary>
    ''' Strips the currency format for editing, for example "$1,234.50" becomes "1,234.50"; text
    ''' that cannot be parsed is left as is.
    ''' </summary>
    Private Sub Precio_Enter(sender As Object, e As EventArgs) Handles Precio.Enter

        Dim valorPrecio As Decimal
        If Decimal.TryParse(Precio.Text, System.Globalization.NumberStyles.Currency, Nothing, valorPrecio) Then
            Precio.Text = valorPrecio.ToString("N2")
        End If
    End Sub

    ''' <summary>
    ''' Computes Importe as Cantidad times Precio. A failed parse leaves the value at 0, so an empty
    ''' box gives a zero amount; 3 × 12.50 gives 37.50 shown as currency.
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

    ''' <summary>
    ''' Copies the clicked row into the entry boxes and switches to edit mode. btnAddReg then
    ''' updates that line, and the Validated handlers keep its Linea.
    ''' </summary>
    Private Sub DGVArticulos_CellContentDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGVArticulos.CellContentDoubleClick
        Try
            Linea.Text = DGVArticulos.CurrentRow.Cells("Linea").Value
            Codigo.Text = DGVArticulos.CurrentRow.Cells("Codigo").Value
            Descripcion.Text = DGVArticulos.CurrentRow.Cells("Descripcion").Value
            Udm.Text = DGVArticulos.CurrentRow.Cells("UDM").Value
            Cantidad.Text = DGVArticulos.CurrentRow.Cells("Cantidad").Value
            Precio.Text = FormatCurrency(CDbl(DGVArticulos.CurrentRow.Cells("Precio").Value))
            Importe.Text = FormatCurrency(CDbl(DGVArticulos.CurrentRow.Cells("Importe").Value))

            EditoRegSKU = True

        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the loaded line, renumbers the remaining lines, refreshes the grid and recomputes
    ''' the totals.
    ''' </summary>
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
                Using cn As New SqlClient.SqlConnection(cstring)
                Dim cmd As New SqlClient.SqlCommand(SqlDelDet, cn)

                cn.Open()

                cmd.Parameters.AddWithValue("@NoRegSKU", NoReg.Text)
                cmd.Parameters.AddWithValue("@Linea", Linea.Text)

                cmd.ExecuteNonQuery()

                cn.Close()
                End Using

                MsgBox("Atención! Partida eliminada exitosamente.", MsgBoxStyle.Information, "Mensaje del Sistema")

                CargarDGVDatos()

                ReEnumeraLineas()
                CargarDGVDatos()

                LimpiarDet()
                ' PerformClick raises Click only while btnSubTotal is enabled and visible. The
                ' recomputation also resets the tax to zero.
                btnSubTotal.PerformClick()
                EditoRegSKU = False

            Catch ex As Exception
                MsgBox(ex.ToString)
            End Try

        End If

    End Sub

    ''' <summary>
    ''' Writes 1..n into Linea following the grid's current row order. The local named NoReg
    ''' actually carries the master Id, which matches the IdSKU key of the update.
    ''' </summary>
    Sub ReEnumeraLineas()
        Dim nuevo As Integer = 0
        'Capturamos de variables el número de registro master y el id de la partida
        Dim NoReg As String = Id.Text
        'Id de la partida
        Dim IdPartida As String = ""
        For Each ROW As DataGridViewRow In DGVArticulos.Rows
            nuevo += 1
            IdPartida = ROW.Cells("Id").Value

            ActualizaLineaDetalle(nuevo, NoReg, IdPartida)
        Next
    End Sub

    ''' <summary>
    ''' Updates one line per call on its own connection. A failure shows only the message, and the
    ''' caller's loop goes on with the next row.
    ''' </summary>
    Sub ActualizaLineadetalle(NoLin As Integer, NoReg As String, Id As String)
        Try
            Using cn As New SqlClient.SqlConnection(cstring)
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
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Clears only the line entry boxes; the header and grid are untouched.
    ''' </summary>
    Sub LimpiarDet()
        Dim Ctrl As TextBox

        For Each Ctrl In {Linea, Codigo, Descripcion, Udm, Cantidad, Precio, Importe}
            Ctrl.Text = ""
        Next
    End Sub

    ''' <summary>
    ''' Recomputes the subtotal from the grid, sets zero tax and Total equal to SubTotal, then the
    ''' budget; the zero-tax button does exactly the same.
    ''' </summary>
    Private Sub btnSubTotal_Click(sender As Object, e As EventArgs) Handles btnSubTotal.Click
        TotalizaPedido()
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

    ''' <summary>
    ''' An 8% tax on the grid subtotal: a SubTotal of 1,000.00 gives Iva 80.00 and Total 1,080.00.
    ''' The currency text is converted to Double on assignment.
    ''' </summary>
    Private Sub BtnIva8_Click(sender As Object, e As EventArgs) Handles BtnIva8.Click
        Dim Importe As Double
        Dim IvaLoc, TotalLoc As Double

        TotalizaPedido()
        PrcIva.Text = 0.08
        Importe = SubTotal.Text
        IvaLoc = Importe * 0.08
        TotalLoc = Importe + IvaLoc
        Iva.Text = IvaLoc.ToString("c2")
        Total.Text = TotalLoc.ToString("c2")
        CalculaPresupuesto()
    End Sub

    ''' <summary>
    ''' A 16% tax on the grid subtotal: a SubTotal of 1,000.00 gives Iva 160.00 and Total 1,160.00.
    ''' </summary>
    Private Sub btnIva16_Click(sender As Object, e As EventArgs) Handles btnIva16.Click
        Dim Importe As Double
        Dim IvaLoc, TotalLoc As Double

        TotalizaPedido()
        PrcIva.Text = 0.16
        Importe = SubTotal.Text
        IvaLoc = Importe * 0.16
        TotalLoc = Importe + IvaLoc
        Iva.Text = IvaLoc.ToString("c2")
        Total.Text = TotalLoc.ToString("c2")
        CalculaPresupuesto()
    End Sub

    ''' <summary>
    ''' Adds the Importe cells of all real rows, skipping the new-row placeholder and empty cells.
    ''' With 37.50 and 62.50 the SubTotal is 100.00 in currency format.
    ''' </summary>
    Sub TotalizaPedido()
        Dim Subt As Decimal = 0.0

        For Each fila As DataGridViewRow In DGVArticulos.Rows
            If Not fila.IsNewRow AndAlso fila.Cells("Importe").Value IsNot Nothing Then
                Subt += Convert.ToDecimal(fila.Cells("Importe").Value)
            End If
        Next

        SubTotal.Text = Subt.ToString("C2")
    End Sub

    ''' <summary>
    ''' Derives the budget from the Total. GENERAL: budget and available both equal the Total. Other
    ''' types: budget is half the Total, and available is that half minus Utilizado. A Total of
    ''' 1,160 with 200 used gives 580 and 380. Unparseable text counts as zero.
    ''' </summary>
    Sub CalculaPresupuesto()
        Dim Total2 As Decimal = 0
        Dim Presupuesto2 As Decimal = 0
        Dim Utilizado2 As Decimal = 0
        Dim Disponible2 As Decimal = 0

        Decimal.TryParse(Total.Text, NumberStyles.Currency, CultureInfo.CurrentCulture, Total2)
        Presupuesto2 = Total2 * 0.5D
        Decimal.TryParse(Utilizado.Text, NumberStyles.Currency, CultureInfo.CurrentCulture, Utilizado2)
        Disponible2 = Presupuesto2 - Utilizado2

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
    ''' <summary>
    ''' Saves the line in the entry boxes. In edit mode it updates the row matching IdSKU and Linea,
    ''' otherwise it inserts a new one; then the grid and totals are refreshed.
    ''' </summary>
    Private Sub btnAddReg_Click(sender As Object, e As EventArgs) Handles btnAddReg.Click

        'Validar que los controles no Esten Vacios.
        For Each ctrl As TextBox In {Codigo, Descripcion, Udm, Cantidad, Precio, Importe}
            If ctrl.Text Is Nothing Or IsDBNull(ctrl.Text) = True Or ctrl.Text = "" Then
                MsgBox("Atención! El campo " & ctrl.Tag & " es obligatorio.", vbInformation, "Mensaje del Sistema")
                Exit Sub
            End If
        Next

        Dim sSQL As String = ""
        If EditoRegSKU = False Then
            ' An insert takes Linea from the entry box, which Codigo_Validated or
            ' Descripcion_Validated set to the next free number.
            sSQL = "INSERT INTO SKUDetalle (IdSKU, NoRegSKU, Linea, Codigo, Descripcion, Udm, Cantidad, Precio, Importe) " _
   & "VALUES (@IdSKU, @NoRegSKU, @Linea, @Codigo, @Descripcion, @Udm, @Cantidad, @Precio, @Importe)"
        ElseIf EditoRegSKU = True Then
            ' The update finds its row by IdSKU and Linea, so Linea must still hold the number
            ' loaded by the double-click.
            sSQL = "UPDATE SKUDetalle SET IdSKU=@IdSKU, NoRegSKU=@NoRegSKU, Linea=@Linea, Codigo=@Codigo, Descripcion=@Descripcion, " _
          & "Udm=@Udm, Cantidad=@Cantidad, Precio=@Precio, Importe=@Importe WHERE IdSKU =@IdSKU AND Linea=@Linea"
        End If

        Try
            Using cnDet As New SqlConnection(cstring)
            Dim cmdDet As New SqlCommand(sSQL, cnDet)

            cnDet.Open()

            'Asignamos los valores a los parámetros de la consulta

            cmdDet.Parameters.AddWithValue("@IdSKU", Id.Text)
            cmdDet.Parameters.AddWithValue("@NoRegSKU", NoReg.Text)
            cmdDet.Parameters.AddWithValue("@Linea", Linea.Text)
            cmdDet.Parameters.AddWithValue("@Codigo", Codigo.Text)
            cmdDet.Parameters.AddWithValue("@Descripcion", Descripcion.Text)
            cmdDet.Parameters.AddWithValue("@Udm", Udm.Text)
            cmdDet.Parameters.AddWithValue("@Cantidad", CDbl(Cantidad.Text))
            ' Precio and Importe hold currency text; CDbl converts it back, and a failed
            ' conversion throws into the Catch before anything is written.
            cmdDet.Parameters.AddWithValue("@Precio", CDbl(Precio.Text))
            cmdDet.Parameters.AddWithValue("@Importe", CDbl(Importe.Text))

            'Ejecutamos la consulta

            cmdDet.ExecuteNonQuery()
            cnDet.Close()
            End Using
            ' The grid is reloaded before TotalizaPedido because the total is read from the grid
            ' rows, not from the database.
            CargarDGVDatos()
            EditoRegSKU = False

            'TOTALIZO PEDIDO
            TotalizaPedido()

            MsgBox("Atención! Partida agregada exitosamente.", vbInformation, "Mensaje del Sistema")
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
        ' These steps run after the Try even when the save failed, so the entry boxes are cleared
        ' and the tax is reset to zero either way.
        LimpiarDet()

        'EJECUTA SUBTOTAL.
        btnSubTotal.PerformClick()

    End Sub

    ''' <summary>
    ''' Enter loads the typed or selected entry using the part before the first "/" as the NoSKU.
    ''' </summary>
    Private Sub CboBusSKU_KeyDown(sender As Object, e As KeyEventArgs) Handles CboBusSKU.KeyDown

        If e.KeyCode = Keys.Enter Then
            Dim VarIDSKU As String
            VarIDSKU = CboBusSKU.Text.Split("/")(0)
            CargaForm(VarIDSKU)
        End If

    End Sub
    Private Sub CboBusSKU_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles CboBusSKU.SelectionChangeCommitted
        Dim VarIDSKU As String
        VarIDSKU = CboBusSKU.Text.Split("/")(0)
        CargaForm(VarIDSKU)
    End Sub
    ''' <summary>
    ''' Loads a SKU by NoSKU after the password check; an unknown NoSKU leaves the form unchanged,
    ''' and duplicates load the first row read. It also sets Id, which the lines and updates depend
    ''' on.
    ''' </summary>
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
            EditoRegSKU = False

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
                        ' The same button closes an open SKU and reopens a closed one, so its
                        ' caption follows the status.
                        btnCerrarSKU.Text = "Cerrar SKU"
                        BloquearOC(False)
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
                        ' Here a closed SKU keeps this button enabled so it can be reopened, while
                        ' ActualizarForm disables it for closed records.
                        btnCerrarSKU.Enabled = True
                        btnCerrarSKU.Text = "Abrir SKU"
                        BloquearOC(True)
                    End If
                End If
                dr.Close()
                cmd.Dispose()
                cn.Close()

            Catch ex As Exception
                MsgBox(ex.ToString, vbCritical)

            Finally
                cn.Dispose()
            End Try
        Else
            MsgBox("Contraseña incorrecta o usuario no autorizado", vbInformation, "Mensaje del Sistema")
        End If

    End Sub
    ''' <summary>
    ''' Assigns the type's sequence number, NoSKU and percentages. It needs a client first and does
    ''' nothing for an empty type.
    ''' </summary>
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
        If Consecutivo2 = 1 Then
            Consecutivo.Text = 2000
        Else
            Consecutivo.Text = Consecutivo2
        End If

        'ASIGNAMOS EL ID
        Dim idSKU As String = DLookup("Id", "Clientes", "RazonSoc='" & Cliente.Text.Replace("'", "''") & "'")

        'ASIGNAMOS EL NoSKU EN BASE AL TipoSKU y el IidSKU
        If TipoSKU.Text = "INSTALACIONES" Then
            NoSKU.Text = "INS-" & idSKU & Consecutivo.Text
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

            PrcIns.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Only moves focus on to Aplicacion; validation is never cancelled.
    ''' </summary>
    Private Sub MonedaSKU_Validating(sender As Object, e As CancelEventArgs) Handles MonedaSKU.Validating

        Aplicacion.Focus()

    End Sub

    Private Sub Codigo_Validated(sender As Object, e As EventArgs) Handles Codigo.Validated
        ' The next line number is the highest Linea of this code plus one. It is recalculated each
        ' time Codigo or Descripcion is validated, except on a line being edited, which keeps its
        ' number so that its update finds it.
        If EditoRegSKU Then Exit Sub
        Linea.Text = CStr(DMaxCriterio("Linea", "SKUDetalle", "IdSKU='" & Id.Text.Replace("'", "''") & "'") + 1)
    End Sub

    Private Sub Descripcion_Validated(sender As Object, e As EventArgs) Handles Descripcion.Validated
        If EditoRegSKU Then Exit Sub
        Linea.Text = CStr(DMaxCriterio("Linea", "SKUDetalle", "IdSKU='" & Id.Text.Replace("'", "''") & "'") + 1)
    End Sub

    ''' <summary>
    ''' Generates the SKU PDF through a hidden report form, picks the department mailbox by type,
    ''' and opens the mail form filled with recipients, subject, attachment and body.
    ''' </summary>
    Private Sub btnMail_Click(sender As Object, e As EventArgs) Handles btnMail.Click
        If NoReg.Text Is Nothing Or IsDBNull(NoReg.Text) = True Or NoReg.Text = "" Then
            MsgBox("Atención! No existe SKU cargado para enviar. Por favor carge una para continuar.", vbInformation, "Mensaje del Sistema")
            Exit Sub
        End If

        'SE GENERA EL DOCUMENTO PDF
        varTipoReporte = "SKU"
        NoRegSKU = NoReg.Text
        Dim VarForm As New frmRepUniVMan
        VarForm.lblEncabezado.Text = "Reporte: SKU"
        VarForm.Text = "Reporte: SKU "
        ' Show runs the report form's Load before Hide, so CreaPDFSKU is called on a fully loaded
        ' form that the user never sees.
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

        frmMail.Show()
        frmMail.Hide()
        ' The mail fields are cleared before being refilled so nothing from an earlier message
        ' remains.
        frmMail.Para.Text = ""
        frmMail.Asunto.Text = ""
        frmMail.Adjunto1.Text = ""
        frmMail.Mensaje.Text = ""

        frmMail.Para.Text = BuzonCompleto
        frmMail.Asunto.Text = "Notificación Mensajeria Interna - SKU No.: " & NoSKU.Text
        ' The attachment path is built from NoSKU, so the file name follows the SKU number.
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

    ''' <summary>
    ''' Opens the budget-increase form modally; this form reloads nothing afterwards.
    ''' </summary>
    Private Sub btnAutPresupuesto_Click(sender As Object, e As EventArgs) Handles btnAutPresupuesto.Click
        FrmAumentoSKU.ShowDialog()

    End Sub

    ''' <summary>
    ''' Rejects a blank, non-numeric, zero or negative percentage and returns focus to the box.
    ''' These boxes are disabled for the two fixed types, so their zero values never reach this
    ''' check.
    ''' </summary>
    Private Sub PrcIns_Leave(sender As Object, e As EventArgs) Handles PrcIns.Leave
        Dim varPrcIns As Decimal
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

    ''' <summary>
    ''' Opens the close or reopen dialog according to the current status; this form does not reload
    ''' the status when the dialog returns.
    ''' </summary>
    Private Sub btnCerrarSKU_Click(sender As Object, e As EventArgs) Handles btnCerrarSKU.Click

        If EstatusSKU.Text = "ABIERTO" Then
            FrmCloseSKU.ShowDialog()
        ElseIf EstatusSKU.Text = "CERRADO" Then
            FrmOpenSKU.ShowDialog()
        End If

    End Sub

    ''' <summary>
    ''' Opens the history window without blocking this form.
    ''' </summary>
    Private Sub btnHistorial_Click(sender As Object, e As EventArgs) Handles btnHistorial.Click
        FrmSKUsHisto.Show()
    End Sub

    ''' <summary>
    ''' Percentage keys go through the same NumConFrac filter as quantities and prices.
    ''' </summary>
    Private Sub PrcIns_KeyPress(sender As Object, e As KeyPressEventArgs) Handles PrcIns.KeyPress
        NumConFrac(sender, e)
    End Sub

    Private Sub PrcMaq_KeyPress(sender As Object, e As KeyPressEventArgs) Handles PrcMaq.KeyPress
        NumConFrac(sender, e)
    End Sub


End Class
