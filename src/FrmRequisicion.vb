Imports System.Runtime.InteropServices
Imports BarcodeStandard
Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports System.Data
Imports System.Globalization
Imports System.Net.Mail
Imports Microsoft.VisualBasic.Logging
Imports Microsoft.Reporting.WinForms
Imports System.Windows.Forms.ComboBox
Imports System.Data.Sql

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class FrmRequisicion
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Controls declared here with WithEvents are the ones the handlers below read and write by
    ''' Text. Many also carry a Tag that the required-field checks put into their messages, so
    ''' renaming a control or clearing its Tag changes what the user is told.
    ''' </summary>
    Friend WithEvents Label17 As Label
    ''' <summary>
    ''' PrioridadLin and TipoMov belong to the line-entry area, not the header. PrioridadLin is
    ''' prefilled from the header Prioridad when an article is picked, and both are sent to ReqDet
    ''' by btnAdd.
    ''' </summary>
    Friend WithEvents PrioridadLin As ComboBox
    Friend WithEvents Label18 As Label
    Friend WithEvents TipoMov As ComboBox
    Friend WithEvents Label19 As Label
    Friend WithEvents Label20 As Label
    Friend WithEvents CboPre As ComboBox
    Friend WithEvents NombrePre As TextBox
    Friend WithEvents Label21 As Label
    Friend WithEvents MotivoPre As ComboBox
    Friend WithEvents Label22 As Label
    Friend WithEvents CboAut As ComboBox
    Friend WithEvents MotivoAut As ComboBox
    Friend WithEvents Label23 As Label
    Friend WithEvents Label24 As Label
    Friend WithEvents ClaveAut As TextBox
    Friend WithEvents NombreAut As TextBox
    Friend WithEvents Label25 As Label
    Friend WithEvents SubTotal As TextBox
    Friend WithEvents Label26 As Label
    Friend WithEvents Label27 As Label
    Friend WithEvents Moneda As ComboBox
    Friend WithEvents Label34 As Label
    Friend WithEvents Notas As TextBox
    Friend WithEvents Label37 As Label
    Friend WithEvents CboBusReq As ComboBox
    Friend WithEvents Estatus As ComboBox
    Friend WithEvents Label38 As Label
    Friend WithEvents AdminCompras As TextBox
    Friend WithEvents BtnDuplicar As Button
    Friend WithEvents BtnHistorial As Button
    Friend WithEvents Label39 As Label
    Friend WithEvents Descripcion As ComboBox
    Friend WithEvents Id As TextBox
    Friend WithEvents BindingSource1 As BindingSource
    Friend WithEvents BtnSum As Button
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents btnProcesar As Button
    Friend WithEvents BtnCatMotivos As PictureBox
    Friend WithEvents TipoReq As ComboBox
    Friend WithEvents btnCatTipos As PictureBox
    Friend WithEvents Label40 As Label
    Friend WithEvents Presupuesto As TextBox
    Friend WithEvents Label41 As Label
    Friend WithEvents Disponible As TextBox
    Friend WithEvents Label42 As Label
    Friend WithEvents Cliente As TextBox
    Friend WithEvents AprobSKU As TextBox
    Friend WithEvents BtnIva8 As Button
    Friend WithEvents btnIva16 As Button
    Friend WithEvents btnIva0 As Button
    Friend WithEvents Label43 As Label
    Friend WithEvents Label44 As Label
    Friend WithEvents Total As TextBox
    Friend WithEvents Iva As TextBox
    Friend WithEvents PrcIva As TextBox
    Friend WithEvents MonedaSKU As Label
    Friend WithEvents TC As Label
    Friend WithEvents Label45 As Label

    ''' <summary>
    ''' True from the moment BtnNuevo inserts the stub header until Grabar or Eliminar completes.
    ''' While it is True, the close button and BtnNuevo refuse to act, so a half-built requisition
    ''' cannot be abandoned from those paths.
    ''' </summary>
    Public save As Boolean = False
    ''' <summary>
    ''' Remembers that the access dialog already accepted the user during this load of the form.
    ''' Every guarded handler sets VarClaveOK to True directly when PassReg is set instead of
    ''' showing FrmAcceso again. Load resets it to False.
    ''' </summary>
    Dim PassReg As Boolean
    Dim varMensaje As String
    ''' <summary>
    ''' Recipient list for the mail forms, kept as a form field rather than a local.
    ''' SolicitaCotizacion only assigns it when a supplier address is found, so in that case it can
    ''' still hold the value left by an earlier send.
    ''' </summary>
    Dim BuzonCompleto As String
    ''' <summary>
    ''' Arms the CboPre and CboAut SelectionChangeCommitted handlers. A correct password typed in
    ''' ClavePre or ClaveAut sets it to True. Each SI/NO decision sets it back to False, as do
    ''' loading a requisition and starting a new one, so one password allows exactly one decision.
    ''' </summary>
    Dim VarActivoCorreo As Boolean = False

    ''' <summary>
    ''' Win32 import used together with SendMessage by the title-bar MouseMove handlers below.
    ''' </summary>
    <DllImport("user32.Dll", EntryPoint:="ReleaseCapture")>
    Private Shared Sub ReleaseCapture()
    End Sub

    ''' <summary>
    ''' Declared with Integer parameters and no return value, matching only the way the two
    ''' MouseMove handlers call it.
    ''' </summary>
    <DllImport("user32.Dll", EntryPoint:="SendMessage")>
    Private Shared Sub SendMessage(ByVal hWnd As IntPtr, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As Integer)
    End Sub

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Designer-style disposal: the components container is released only on an explicit
        ' Dispose, and the base Form is disposed in Finally so it still runs if the container
        ' throws.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub


#Region "Propieades"

    'Deshabilita el Boton cerrar

    Private Sub PanelBarraTitulo_MouseMove(sender As Object, e As MouseEventArgs) Handles PanelBarraTitulo.MouseMove
        ' Acts only while the left button is held. It releases the current mouse capture and then
        ' sends the fixed system message to this form's own handle, so moving the mouse over the
        ' panel with the button up does nothing.
        If e.Button <> MouseButtons.Left Then Exit Sub
        ReleaseCapture()
        SendMessage(Me.Handle, &H112&, &HF012&, 0)
    End Sub

    ''' <summary>
    ''' Same sequence as the title panel, so pressing on the company label behaves the same as
    ''' pressing on the panel itself.
    ''' </summary>
    Private Sub lblEmpresa_MouseMove(sender As Object, e As MouseEventArgs) Handles lblEmpresa.MouseMove
        If e.Button <> MouseButtons.Left Then Exit Sub
        ReleaseCapture()
        SendMessage(Me.Handle, &H112&, &HF012&, 0)
    End Sub

#End Region

#Region "  Botones y Controles "

    ''' <summary>
    ''' Closing is refused while save is True; the user must first press Grabar or Eliminar, both of
    ''' which clear the flag. Otherwise the form is closed before CerrarFormulario is called.
    ''' </summary>
    Private Sub btnCerrar_Click(sender As Object, e As EventArgs) Handles btnCerrar.Click
        If save = True Then
            MsgBox("Atención! Hay una Requisición en proceso, Guarda o Cancela para continuar.", vbInformation)
        Else
            Me.Close()
            CerrarFormulario()
        End If
    End Sub

    Private Sub btnMinimizar_Click(sender As Object, e As EventArgs) Handles btnMinimizar.Click
        Me.WindowState = FormWindowState.Minimized
    End Sub

#End Region


    ''' <summary>
    ''' KeyPreview is switched on here so the form-level KeyDown handler sees F8 before the focused
    ''' control does. The pick lists are filled before any requisition is loaded, because loading
    ''' only sets their Text.
    ''' </summary>
    Private Sub FrmRequisicion_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        PassReg = False
        Me.KeyPreview = True
        save = False

        ' MotivoPre and MotivoAut are bound to the same CatRechazos list. BtnCatMotivos refreshes
        ' only MotivoAut after the catalogue closes.
        LlenarCombo(Proveedor, "Proveedores", "RazonSoc", "RazonSoc")
        LlenarCombo(MotivoPre, "CatRechazos", "Concepto", "Concepto")
        LlenarCombo(MotivoAut, "CatRechazos", "Concepto", "Concepto")
        LlenarCombo(TipoReq, "TipoReq", "Tipos", "Tipos")
        ' Only SKUs whose EstatusSKU is 'ABIERTO' are offered, so a requisition loaded with a
        ' closed SKU shows that SKU as text only, without a matching list item.
        LlenarComboCriterio(NoSKU, "SKUMaster", "NoSKU", "EstatusSKU='ABIERTO'", "NoSKU")
        ' Both combos display "value-extra" strings built by the CONCAT expression. The
        ' Solicitante handlers and the CboBusReq handlers split that text on the first hyphen to
        ' recover the plain value.
        TwoColCombo(Solicitante, "Departamentos", "Nombre", "CONCAT(Nombre, '-',Departamento) AS DisplayText")
        TwoColCombo(CboBusReq, "Req", "NoReq", "CONCAT(NoReq, '-',Proveedor) AS DisplayText")


        ' When another screen sets ReqFromHist, the flag is cleared at once, so reopening the form
        ' later starts empty. The requisition named in GlobalVariables.NoReq is then loaded
        ' through ActualizarForm. Otherwise the header is locked until Nuevo is pressed or a
        ' requisition is loaded.
        If ReqFromHist = True Then
            ReqFromHist = False
            LimpiarCampos(Me)
            ActualizarForm(GlobalVariables.NoReq)
        Else
            BloquearOC(True)
            LimpiarCampos(Me)
        End If



    End Sub

    ''' <summary>
    ''' Fills the header from the Req row whose Id equals the argument, unlike CargaForm, which
    ''' matches on NoReq. The lines are then loaded and the editing buttons are set by status. If no
    ''' row matches, only Id.Text changes and the other controls keep their previous contents.
    ''' </summary>
    Sub ActualizarForm(NoRequi As Integer)

        ' Id is set from the argument before the query runs, because CargarDGVDatos and the later
        ' line operations read Id.Text and NoReq.Text rather than any value returned by the query.
        Id.Text = NoRequi

        Dim conn As New System.Data.SqlClient.SqlConnection(cstring)
        Dim sqlop As String

        ' The argument is an Integer, so the concatenated text is always a plain number.
        sqlop = "SELECT * FROM Req WHERE Id=" & NoRequi

        Try
            Dim cmd1 As New System.Data.SqlClient.SqlCommand(sqlop, conn)
            conn.Open()
            Dim dr As SqlDataReader = cmd1.ExecuteReader()
            ' Only the first row is read; Id is expected to identify a single header.
            If dr.HasRows = True Then
                dr.Read()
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
                ' Money columns are shown through FormatCurrency with two decimals, such as 1500
                ' shown as $1,500.00. The save and budget routines therefore parse
                ' currency-formatted text back into numbers.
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
                ' The grid is loaded after NoReq.Text has been set, because CargarDGVDatos filters
                ' ReqDet by that text.
                CargarDGVDatos()

                ' Only a PENDIENTE requisition stays editable; any other status disables Eliminar
                ' and Grabar and locks the header and line controls. Printing and duplicating stay
                ' available in both cases.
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
            cmd1.Dispose()
            conn.Close()

        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical)
        Finally
            conn.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' A single switch for the header and line-entry controls. True disables every control in the
    ''' list and False enables it. Status, totals and the approval fields are not in the list and
    ''' keep their own state.
    ''' </summary>
    Sub BloquearOC(Bloquear As Boolean)

        Dim lista As Object() = New Object() {Fecha, Proveedor, Solicitante, btnCatSoli, Depto,
            TipoReq, CargoA, NoSKU, Prioridad, Moneda, btnAdd, btnDel, DGVDatos, BtnSum}

        ' Every element of the array must be a Control, because the loop casts each one; an entry
        ' of another type would throw here.
        For Each control As Control In lista

            control.Enabled = Not (Bloquear)

        Next


    End Sub

    ''' <summary>
    ''' Starts a requisition in three steps: it passes the access check, clears the form and unlocks
    ''' it, then inserts a stub Req row at once. Detail lines need the database Id and NoReq, which
    ''' only exist after that insert. If a requisition is already in progress (save is True), the
    ''' handler stops before any of this.
    ''' </summary>
    Private Sub BtnNuevo_Click(sender As Object, e As EventArgs) Handles BtnNuevo.Click

        If save = True Then
            MsgBox("Atención! Hay una Requisición en proceso, Guarda o Cancela para continuar.", MsgBoxStyle.Information)
            Exit Sub
        End If


        ' FrmAcceso is shown modally and the result is read from the shared VarClaveOK after it
        ' closes. Once PassReg is True, later calls set VarClaveOK themselves and skip the dialog.
        If PassReg = False Then
            VarOpcion = "Requisiciones"
            FrmAcceso.ShowDialog()
        Else
            VarClaveOK = True
        End If


        If VarClaveOK = True Then

            PassReg = True
            EditRegReq = False
            LimpiarCampos(Me)
            ' Dropping the data source and clearing columns and rows empties the grid completely.
            ' The grid's columns are rebuilt by the next CargarDGVDatos, and FormatoFilas styles
            ' them by index.
            DGVDatos.DataSource = Nothing
            DGVDatos.Columns.Clear()
            DGVDatos.Rows.Clear()
            BloquearOC(False)

            ' Defaults for a new requisition: today's date, status PENDIENTE, the signed-in user
            ' as Capturo, and the current shared exchange rate in TC, which the budget check later
            ' uses to convert totals.
            Fecha.Value = DateTime.Today
            Estatus.Text = "PENDIENTE"

            Capturo.Text = varUsuarioAcceso

            TC.Text = VarTipoCambio

            VarActivoCorreo = False

            ' The next number is the current maximum plus one: with 57 as the highest NoReq the
            ' new requisition gets 58. The number is taken before the stub row below is inserted.
            NoReq.Text = DMax("NoReq", "Req") + 1


            Dim sqlop As String

            'Primera insercion para obtener el Id de la orden y poder guardar en la tabla Detalle
            sqlop = "INSERT INTO Req (Capturo, NoReq) VALUES(@Capturo, @NoReq) SELECT SCOPE_IDENTITY()"

            ' The batch inserts Capturo and NoReq only and then selects SCOPE_IDENTITY(), so
            ' ExecuteScalar returns the new row's identity value, which becomes Id.Text. Every
            ' other column is filled later by Grabar.
            Try

                Using conn As New System.Data.SqlClient.SqlConnection(cstring)
                Dim cmd1 As New System.Data.SqlClient.SqlCommand(sqlop, conn)

                conn.Open()

                cmd1.Parameters.AddWithValue("@Capturo", varUsuarioAcceso)
                cmd1.Parameters.AddWithValue("@NoReq", CInt(NoReq.Text))

                ' Id.Text is the key later used as IdReq for ReqDet lines, by the line count that
                ' Grabar checks, and by the renumbering after a line is deleted.
                Id.Text = cmd1.ExecuteScalar()

                conn.Close()
                cmd1 = Nothing
                End Using
                ' save becomes True only after the stub row exists, so an exception in the insert
                ' leaves the form free to close. Printing and duplicating stay off until the
                ' requisition is saved.
                BtnGrabar.Enabled = True
                btnImprimir.Enabled = False
                BtnEliminar.Enabled = True
                BtnDuplicar.Enabled = False
                save = True


            Catch ex As Exception

                MsgBox(ex.ToString())

            End Try


        Else
            MsgBox("Contraseña incorrecta o usuario no autorizado", vbInformation, "Mensaje del Sistema")
        End If


    End Sub

    ''' <summary>
    ''' Printing works through shared values: varTipoReporte and GlobalVariables.NoReq are set
    ''' before the report form opens, so they must stay assigned before ShowDialog.
    ''' </summary>
    Private Sub btnImprimir_Click(sender As Object, e As EventArgs) Handles btnImprimir.Click

        If NoReq.Text Is Nothing Or IsDBNull(NoReq.Text) = True Or NoReq.Text = "" Then
            MsgBox("Atención! No existe una Requisición cargada, Por favor carge una para continuar.", MsgBoxStyle.Information, "Mensaje del Sistema")
            Exit Sub
        End If

        ' CInt requires NoReq.Text to be numeric; the empty check above is the only guard.
        varTipoReporte = "REQUISICION"
        GlobalVariables.NoReq = CInt(NoReq.Text)

        Dim ViewR As New FrmRepUniVCom
        ViewR.lblEncabezado.Text = "Reporte: Requisición Electrónica"
        ViewR.Text = "Reporte: Requisición Electrónica"
        ViewR.ShowDialog()

    End Sub

    ''' <summary>
    ''' Saving follows a fixed order: the header fields are validated, at least one ReqDet line must
    ''' exist, the access check must pass, and only then is the stub header overwritten. On success
    ''' save is cleared and the search combo is refilled so the requisition can be found by number.
    ''' </summary>
    Private Sub BtnGrabar_Click(sender As Object, e As EventArgs) Handles BtnGrabar.Click


        ' Every listed control must have non-empty Text. The first empty one is named through its
        ' Tag and receives focus, and the save stops there. SubTotal is in the list, so a
        ' requisition whose totals were never computed cannot be saved.
        Dim lista As Object() = New Object() {Fecha, Proveedor, Solicitante, Depto, TipoReq,
            CargoA, NoSKU, Prioridad, Moneda, SubTotal, Estatus}

        For Each x As Control In lista

            If x.Text Is Nothing Or IsDBNull(x.Text) = True Or x.Text = "" Then
                MsgBox("Atención! El campo " & x.Tag & " es obligatorio.", MsgBoxStyle.Information, "Mensaje del sistema")
                x.Focus()
                Exit Sub
            End If

        Next

        ' Lines are counted by IdReq, using the Id obtained when the stub row was inserted; zero
        ' lines blocks the save.
        If CInt(DCount("Linea", "ReqDet", "IdReq=" & Id.Text)) = 0 Then
            MsgBox("Atención! Capture Partidas en esta Requisición para poder guardar.", MsgBoxStyle.Information, "Mensaje del Sistema")
            Exit Sub
        End If


        If PassReg = False Then
            VarOpcion = "Requisiciones"
            FrmAcceso.ShowDialog()
        Else
            VarClaveOK = True
        End If

        If VarClaveOK = True Then

            PassReg = True
            Dim sqlop As String

            ' NoReq appears both in SET and in the WHERE clause with the same parameter, so the
            ' row keeps its number and is found by it. Every header column the form shows is
            ' rewritten, including the approval fields typed on this screen.
            sqlop = "UPDATE Req SET Capturo=@Capturo, NoReq=@NoReq, Estatus=@Estatus, Fecha=@Fecha, Proveedor=@Proveedor, Solicitante=@Solicitante, Depto=@Depto, 
            TipoReq=@TipoReq, CargoA=@CargoA, NoSKU=@NoSKU, Prioridad=@Prioridad, NoOC=@NoOC, FechaOC=@FechaOC, EstatusOC=@EstatusOC, NoRecep=@NoRecep, FechaRecep=@FechaRecep, 
            DiasTrans=@DiasTrans, Moneda=@Moneda, Total=@Total, Notas=@Notas, NombrePre=@NombrePre, CboPre=@CboPre, MotivoPre=@MotivoPre, NombreAut=@NombreAut, CboAut=@CboAut,
            MotivoAut=@MotivoAut, Presupuesto=@Presupuesto, Disponible=@Disponible, Cliente=@Cliente, AprobSKU=@AprobSKU, PrcIVA=@PrcIVA, Subtotal=@Subtotal, Iva=@Iva,
            MonedaSKU=@MonedaSKU, TC=@TC WHERE NoReq=@NoReq"

            Try
                ' The connection is opened inside Using, so it is released even if a conversion
                ' such as CDbl on a money box throws while the parameters are added.
                Using conn As New System.Data.SqlClient.SqlConnection(cstring)
                Dim cmd1 As New System.Data.SqlClient.SqlCommand(sqlop, conn)

                conn.Open()

                cmd1.Parameters.AddWithValue("@Capturo", varUsuarioAcceso)
                cmd1.Parameters.AddWithValue("@NoReq", CInt(NoReq.Text))
                cmd1.Parameters.AddWithValue("@Estatus", Estatus.Text)
                cmd1.Parameters.AddWithValue("@Fecha", Fecha.Value)
                cmd1.Parameters.AddWithValue("@Proveedor", Proveedor.Text)
                cmd1.Parameters.AddWithValue("@Solicitante", Solicitante.Text)
                cmd1.Parameters.AddWithValue("@Depto", Depto.Text)
                cmd1.Parameters.AddWithValue("@TipoReq", TipoReq.Text)
                cmd1.Parameters.AddWithValue("@CargoA", CargoA.Text)
                cmd1.Parameters.AddWithValue("@NoSKU", NoSKU.Text)
                cmd1.Parameters.AddWithValue("@Prioridad", Prioridad.Text)
                cmd1.Parameters.AddWithValue("@NoOC", NoOC.Text)
                cmd1.Parameters.AddWithValue("@FechaOC", FechaOC.Text)
                cmd1.Parameters.AddWithValue("@EstatusOC", EstatusOC.Text)
                cmd1.Parameters.AddWithValue("@NoRecep", NoRecep.Text)
                cmd1.Parameters.AddWithValue("@FechaRecep", FechaRecep.Text)
                cmd1.Parameters.AddWithValue("@DiasTrans", DiasTrans.Text)
                cmd1.Parameters.AddWithValue("@Moneda", Moneda.Text)
                cmd1.Parameters.AddWithValue("@PrcIva", PrcIva.Text)
                ' SubTotal, Iva and Total hold currency-formatted text such as $1,160.00. CDbl
                ' converts that text back to a number through VB conversion rules before it is
                ' sent.
                cmd1.Parameters.AddWithValue("@Subtotal", CDbl(SubTotal.Text))
                cmd1.Parameters.AddWithValue("@Iva", CDbl(Iva.Text))
                cmd1.Parameters.AddWithValue("@Total", CDbl(Total.Text))
                cmd1.Parameters.AddWithValue("@Notas", Notas.Text)
                cmd1.Parameters.AddWithValue("@NombrePre", NombrePre.Text)
                cmd1.Parameters.AddWithValue("@CboPre", CboPre.Text)
                cmd1.Parameters.AddWithValue("@MotivoPre", MotivoPre.Text)
                cmd1.Parameters.AddWithValue("@NombreAut", NombreAut.Text)
                cmd1.Parameters.AddWithValue("@CboAut", CboAut.Text)
                cmd1.Parameters.AddWithValue("@MotivoAut", MotivoAut.Text)
                ' Presupuesto, Disponible and TC are sent as Decimal while the totals above are
                ' sent as Double. TC must hold a plain number, as set from VarTipoCambio or loaded
                ' from Req.
                cmd1.Parameters.AddWithValue("@Presupuesto", CDec(Presupuesto.Text))
                cmd1.Parameters.AddWithValue("@Disponible", CDec(Disponible.Text))
                cmd1.Parameters.AddWithValue("@Cliente", Cliente.Text)
                cmd1.Parameters.AddWithValue("@AprobSKU", AprobSKU.Text)
                cmd1.Parameters.AddWithValue("@MonedaSKU", MonedaSKU.Text)
                cmd1.Parameters.AddWithValue("@TC", CDec(TC.Text))

                cmd1.ExecuteNonQuery()
                conn.Close()
                End Using

                ' These steps run only after ExecuteNonQuery succeeds. An exception jumps to Catch
                ' and leaves save True, so the form still refuses to close.
                save = False
                btnImprimir.Enabled = True
                BtnDuplicar.Enabled = True

                ' The search combo is rebuilt so the new NoReq and supplier appear in the list
                ' immediately.
                TwoColCombo(CboBusReq, "Req", "NoReq", "CONCAT(NoReq, '-',Proveedor) AS DisplayText")

                MsgBox("Atención! Registro guardado exitosamente.", MsgBoxStyle.Information, "Mensaje del Sistema")

            Catch ex As Exception

                MsgBox(ex.ToString())

            End Try
        Else
            MsgBox("Contraseña incorrecta o usuario no autorizado", vbInformation, "Mensaje del Sistema")
        End If


    End Sub

    ''' <summary>
    ''' Loads the lines of the current requisition into DGVDatos through BindingSource1. Lines are
    ''' matched by NoReq, not IdReq, and sorted by Linea, so the grid order is the line order that
    ''' ReEnumeraLineas relies on.
    ''' </summary>
    Sub CargarDGVDatos()

        Dim SQLBLK As String

        ' The column order of this SELECT is what FormatoFilas addresses by index (0 = Id, 1 =
        ' Linea, and so on up to 9 = TipoMov). Adding or reordering columns here shifts every
        ' header and width there.
        SQLBLK = "SELECT Id, Linea, Codigo, Descripcion, UDM, Cantidad, Precio, Importe, Prioridad, TipoMov from ReqDet WHERE NoReq=@NoReq order by Linea ASC"

        Dim conn As New SqlConnection(cstring)

        Try
            conn.Open()
            Dim cmd As New SqlCommand
            Dim da As SqlDataAdapter

            cmd.CommandText = SQLBLK
            cmd.CommandType = CommandType.Text
            cmd.Connection = conn
            ' NoReq.Text is passed as a string parameter, so an empty box sends an empty string
            ' rather than a number.
            cmd.Parameters.AddWithValue("@NoReq", NoReq.Text)
            da = New SqlDataAdapter(cmd)

            Dim ds As New DataSet

            da.Fill(ds)

            ' Mono would keep an old position past the end of a shorter list.
            BindingSource1.Position = 0
            BindingSource1.DataSource = ds.Tables(0).DefaultView

            ' Binding through BindingSource1 lets the grid be refreshed simply by assigning a new
            ' DefaultView to the source.
            DGVDatos.DataSource = BindingSource1

            ' Formatting runs after binding, because the columns are only generated once the data
            ' source is set.
            FormatoFilas()

            conn.Close()
            cmd = Nothing

        Catch ex As Exception
            MsgBox(ex.ToString(), MsgBoxStyle.Information)
        Finally
            conn.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Sets header text, width, alignment and currency format by column position. It assumes the
    ''' ten columns produced by CargarDGVDatos and would throw on an empty or differently shaped
    ''' grid. Column 0, the ReqDet Id, is hidden but kept, because ReEnumeraLineas reads it.
    ''' </summary>
    Sub FormatoFilas()

        With DGVDatos
            .Columns(0).HeaderText = "Id."
            .Columns(0).Visible = False

            .Columns(1).HeaderText = "Lin."
            .Columns(1).Width = 35

            .Columns(2).HeaderText = "Código"
            .Columns(2).Width = 165

            .Columns(3).HeaderText = "Descripción"
            .Columns(3).Width = 460

            .Columns(4).HeaderText = "U. de M."
            .Columns(4).Width = 75
            .Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter


            .Columns(5).HeaderText = "Cant."
            .Columns(5).Width = 60
            .Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

            .Columns(6).HeaderText = "Precio"
            .Columns(6).DefaultCellStyle.Format = "C2"
            .Columns(6).Width = 100
            .Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

            .Columns(7).HeaderText = "Total"
            .Columns(7).DefaultCellStyle.Format = "C2"
            .Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns(7).Width = 100

            .Columns(8).HeaderText = "Prioridad"
            .Columns(8).Width = 85

            .Columns(9).HeaderText = "Tipo Mov."
            .Columns(9).Width = 80

        End With
    End Sub

    ''' <summary>
    ''' Deletes the loaded requisition completely, only while it is PENDIENTE, after the access
    ''' check and a Yes/No confirmation. Lines and header are removed by NoReq, the deletion is
    ''' logged, and the form is reset to its locked empty state.
    ''' </summary>
    Private Sub BtnEliminar_Click(sender As Object, e As EventArgs) Handles BtnEliminar.Click

        Dim CadenaBitacora As String

        ' The log text is built first, while the fields still show the requisition, because
        ' LimpiarCampos wipes them after the delete.
        CadenaBitacora = "No. de Reg.: " & Id.Text & " No. REQ: " & NoReq.Text & " Fecha eliminación: " & DateTime.Today.ToString("dd/MM/yyyy") & " Proveedor: " & Proveedor.Text


        If NoReq.Text Is Nothing Or IsDBNull(NoReq.Text) = True Or NoReq.Text = "" Then
            MsgBox("Atención! Cargue un registro para continuar.", MsgBoxStyle.Information, "Mensaje del Sistema")
            Exit Sub
        End If


        ' Status gate: any requisition past PENDIENTE cannot be removed from this screen.
        If Estatus.Text <> "PENDIENTE" Then
            MsgBox("Atención! Esta Requisición no puede ser eliminada.", MsgBoxStyle.Information, "Mensaje del Sistema")
            Exit Sub
        End If

        If PassReg = False Then
            VarOpcion = "Requisiciones"
            FrmAcceso.ShowDialog()
        Else
            VarClaveOK = True
        End If

        If VarClaveOK = True Then

            PassReg = True

            Dim Opcion As Integer

            ' MsgBox returns the button pressed; only Yes proceeds, and any other answer leaves
            ' everything unchanged.
            Opcion = MsgBox("Atención! Esta seguro de elimiar esta Requisición?", MsgBoxStyle.YesNo, "Mensaje del Sistema")

            If Opcion = vbYes Then

                Try

                    ' Both statements match on NoReq, so every line carrying this number is
                    ' removed along with the header.
                    Dim sqlCabecera As String = "DELETE FROM Req WHERE NoReq=@NoReq"
                    Dim sqlDetalle As String = "DELETE FROM ReqDet WHERE NoReq=@NoReq"

                    Using conn As New SqlConnection(cstring)
                        conn.Open()

                        ' Lines are deleted before the header on the same open connection, so
                        ' ReqDet rows never remain that point at a header already removed.
                        Using cmdDetalle As New SqlCommand(sqlDetalle, conn)
                            cmdDetalle.Parameters.AddWithValue("NoReq", NoReq.Text)
                            cmdDetalle.ExecuteNonQuery()
                        End Using

                        Using cmdCabecera As New SqlCommand(sqlCabecera, conn)
                            cmdCabecera.Parameters.AddWithValue("NoReq", NoReq.Text)
                            cmdCabecera.ExecuteNonQuery()
                        End Using
                    End Using

                    ' The log entry is written only after both deletes succeed; an exception skips
                    ' it and shows the error instead.
                    CreaBitacora(varUsuarioAcceso, "Requisiciones", "Eliminar Req.", CadenaBitacora)

                    Capturo.Text = ""

                    LimpiarCampos(Me)
                    DGVDatos.DataSource = Nothing
                    DGVDatos.Columns.Clear()
                    DGVDatos.Rows.Clear()
                    BtnNuevo.Enabled = True
                    BtnEliminar.Enabled = False
                    btnImprimir.Enabled = False
                    BtnDuplicar.Enabled = False
                    ' After deletion the header is locked and save is cleared, leaving Nuevo or a
                    ' search as the only ways forward.
                    BloquearOC(True)
                    save = False

                    TwoColCombo(CboBusReq, "Req", "NoReq", "CONCAT(NoReq, '-',Proveedor) AS DisplayText")

                    MsgBox("Atención! Requisición eliminada con éxito.", MsgBoxStyle.Information, "Mensaje del Sistema")

                Catch ex As Exception
                    MsgBox(ex.ToString())
                End Try

            End If

        Else
            MsgBox("Contraseña incorrecta o usuario no autorizado", vbInformation, "Mensaje del Sistema")
        End If


    End Sub

    ''' <summary>
    ''' Opens the shared catalogue screen on the Departamentos table and targets the Solicitante
    ''' combo with the Nombre field.
    ''' </summary>
    Private Sub btnCatSoli_Click(sender As Object, e As EventArgs) Handles btnCatSoli.Click

        AbrirCatalogoUniversal("Departamentos", "Departamentos", "Requisiciones", Solicitante, "Nombre")

    End Sub

    Private Sub btnCatTipos_Click(sender As Object, e As EventArgs) Handles btnCatTipos.Click

        AbrirCatalogoUniversal("TipoReq", "Tipos de Req.", "Requisiciones", TipoReq, "Tipos")

    End Sub

    Private Sub BtnCatMotivos_Click(sender As Object, e As EventArgs) Handles BtnCatMotivos.Click

        ' The catalogue targets MotivoPre, and MotivoAut is refilled from the same table
        ' afterwards. Its selection is cleared so no stale motive appears selected.
        AbrirCatalogoUniversal("CatRechazos", "Mótivos de Rechazo", "Requisiciones", MotivoPre, "Concepto")
        ' MotivoAut is refreshed here because both motive combos read the same CatRechazos list.
        LlenarCombo(MotivoAut, "CatRechazos", "Concepto", "Concepto")
        MotivoAut.SelectedIndex = -1

    End Sub

    'Llamada al formulario de catalogo universal
    Sub AbrirCatalogoUniversal(Tabla As String, Titulo As String, NombreForm As String, Combo As ComboBox, CampoFill As String)

        ' Configures the default instance of the universal catalogue through a fixed order of
        ' calls: it sets the table, loads that table's grid, sets the combo to fill, the title and
        ' the field to copy, and then shows the form modally. VarNombreForm is set first so the
        ' catalogue knows which screen called it.
        VarNombreForm = NombreForm

        ' The table name must be set before CargarDGV1, because the grid load depends on it.
        FrmCatUniversalResponsive.tblname(Tabla)
        FrmCatUniversalResponsive.CargarDGV1()
        FrmCatUniversalResponsive.cboSet(Combo)
        FrmCatUniversalResponsive.setTitulo(Titulo)
        FrmCatUniversalResponsive.CampoALlenar(CampoFill)
        FrmCatUniversalResponsive.ShowDialog()
        ' The Solicitante list is reloaded after any catalogue closes, whichever table was edited.
        TwoColCombo(Solicitante, "Departamentos", "Nombre", "CONCAT(Nombre, '-',Departamento) AS DisplayText")

    End Sub


    ''' <summary>
    ''' Binds a combo to two columns of a table, aliased c1 and c2. Display and value both use c2,
    ''' so c1 only shapes the query. Table and column names are concatenated into the SQL, so they
    ''' must be trusted identifiers.
    ''' </summary>
    Sub LLenarComboLocal(cb As ComboBox, tblname As String, Campo1 As String, campo2 As String, drop As Boolean)

        Dim conn As New System.Data.SqlClient.SqlConnection(cstring)
        Dim sqlop As String

        conn.Open()

        ' With Campo1 "Id" and campo2 "Nombre" on table "Depto", the text becomes SELECT Id as c1,
        ' Nombre as c2 FROM Depto.
        sqlop = "SELECT " & Campo1 & " as c1, " & campo2 & " as c2  FROM " & tblname

        Dim cmd As New SqlCommand

        cmd.CommandText = sqlop
        cmd.CommandType = CommandType.Text
        cmd.Connection = conn
        Dim da As New SqlDataAdapter(cmd)


        Dim ds As New DataSet

        da.Fill(ds)

        conn.Close()

        ' The connection is already closed here; the DataTable filled earlier holds the rows, so
        ' binding does not need the database.
        cb.DataSource = ds.Tables(0)
        cb.DisplayMember = "c2"
        cb.ValueMember = "c2"
        cb.SelectedIndex = -1
        ' SelectedIndex -1 leaves the combo without a selection, and drop opens the list when
        ' True.
        cb.DroppedDown = drop

    End Sub

    ''' <summary>
    ''' Looking up the article on both Validated and Enter means the line fields fill whether the
    ''' user tabs out or presses Enter.
    ''' </summary>
    Private Sub Codigo_Validated(sender As Object, e As EventArgs) Handles Codigo.Validated

        CargarNP()

    End Sub

    ''' <summary>
    ''' Enter triggers the lookup without leaving the box; CargarNP then moves focus to Cantidad
    ''' itself.
    ''' </summary>
    Private Sub Codigo_KeyDown(sender As Object, e As KeyEventArgs) Handles Codigo.KeyDown

        If e.KeyCode = Keys.Enter Then
            CargarNP()
        End If


    End Sub


    ''' <summary>
    ''' Fills the line-entry fields from Articulos for the typed Codigo. It proposes the next line
    ''' number, quantity 1, the catalogue price and unit, and an amount equal to price times one,
    ''' then puts the cursor in Cantidad ready to overwrite. Empty Codigo does nothing.
    ''' </summary>
    Public Sub CargarNP()
        ' Empty branch on purpose: nothing is looked up until a code is present.
        If Codigo.Text Is Nothing Or IsDBNull(Codigo.Text) Or Codigo.Text = "" Then
        Else
            ' The next line number is the highest Linea stored for this NoReq plus one, so lines
            ' already in the database are 1, 2, 3 and the proposal is 4. The number is computed at
            ' lookup time, not when the line is saved.
            Linea.Text = DMaxCriterio("Linea", "ReqDet", "NoReq=" & NoReq.Text) + 1
            ' Single quotes in the code are doubled before being placed in the criterion, so a
            ' code such as AB'1 is searched as 'AB''1'.
            Descripcion.Text = DLookup("Descripcion", "Articulos", "Codigo='" & Codigo.Text.Replace("'", "''") & "'")
            Cantidad.Text = 1
            Precio.Text = FormatCurrency(DLookup("PrecioC", "Articulos", "Codigo='" & Codigo.Text.Replace("'", "''") & "'"), 2)
            Udm.Text = DLookup("UDM", "Articulos", "Codigo='" & Codigo.Text.Replace("'", "''") & "'")
            ' With Cantidad 1 and Precio $12.50, VB converts both texts to numbers and Importe
            ' shows $12.50.
            Importe.Text = FormatCurrency(Precio.Text * Cantidad.Text, 2)
            PrioridadLin.Text = Prioridad.Text
            Cantidad.Focus()
            Cantidad.SelectAll()
        End If
    End Sub
    Private Sub Descripcion_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Descripcion.KeyDown
        'Teniendo la descripcion busca el codigo
        If e.KeyCode = Keys.Enter Then
            CargarDES()
        End If
    End Sub
    Private Sub Descripcion_Validated(ByVal sender As Object, ByVal e As EventArgs) Handles Descripcion.Validated
        CargarDES()
    End Sub
    ''' <summary>
    ''' Mirror of CargarNP keyed on Descripcion: it finds the Codigo, price and unit of the article
    ''' whose description matches exactly, and fills the same line fields.
    ''' </summary>
    Public Sub CargarDES()
        If Descripcion.Text Is Nothing Or IsDBNull(Descripcion.Text) Or Descripcion.Text = "" Then
        Else
            Linea.Text = DMaxCriterio("Linea", "ReqDet", "NoReq=" & NoReq.Text) + 1
            ' The match is on the full description text, so a description shared by two articles
            ' returns whichever row the lookup yields first.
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
    ''' <summary>
    ''' Key filtering is delegated to NumConFrac for both Cantidad and Precio.
    ''' </summary>
    Private Sub Cantidad_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles Cantidad.KeyPress
        NumConFrac(sender, e)
    End Sub
    ''' <summary>
    ''' The entry sequence runs from Cantidad to Precio to the add button: leaving or pressing Enter
    ''' in each box recomputes Importe and moves focus to the next step.
    ''' </summary>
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

    ''' <summary>
    ''' Validated fires after Leave, so by now Precio_Leave has already reformatted the text as
    ''' currency; CalcularImporte parses with the Currency style and reads either form.
    ''' </summary>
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
    ''' <summary>
    ''' Converts the edited plain number back to currency on leaving the box, so "1,234.50" becomes
    ''' "$1,234.50". This parse uses the default number style, so text that does not read as a plain
    ''' number, including text still carrying a currency symbol, is shown as $0.00.
    ''' </summary>
    Private Sub Precio_Leave(sender As Object, e As EventArgs) Handles Precio.Leave
        Dim precioDecimal As Decimal
        If Decimal.TryParse(Precio.Text, precioDecimal) Then
            ' Formatea el TextBox a formato de moneda
            Precio.Text = precioDecimal.ToString("C2")
        Else
            Precio.Text = 0.0D.ToString("C2")
        End If
    End Sub
    ''' <summary>
    ''' Strips the currency format when the box gains focus, so "$1,234.50" becomes "1,234.50" for
    ''' editing. Text that does not parse as currency is left as it is.
    ''' </summary>
    Private Sub Precio_Enter(sender As Object, e As EventArgs) Handles Precio.Enter
        Dim precioDecimal As Decimal
        ' Intenta convertir el texto a un valor decimal
        If Decimal.TryParse(Precio.Text, Globalization.NumberStyles.Currency, Nothing, precioDecimal) Then
            ' Si se puede convertir, vuelve a mostrar el valor sin formato de moneda al entrar en edición
            Precio.Text = precioDecimal.ToString("N2")
        End If
    End Sub
    ''' <summary>
    ''' Recomputes Importe from Cantidad and Precio. A value that does not parse counts as zero
    ''' instead of raising an error, so 3 with $12.50 gives $37.50, and an empty Cantidad gives
    ''' $0.00.
    ''' </summary>
    Private Sub CalcularImporte()
        ' Obtener los valores de cantidad y precio desde los controles
        Dim valCantidad As Decimal = 0D
        Dim valPrecio As Decimal = 0D
        ' Cantidad is parsed with the default number style, while Precio is parsed with the
        ' Currency style so the symbol shown after leaving the box is accepted.
        Decimal.TryParse(Cantidad.Text, valCantidad)
        Decimal.TryParse(Precio.Text, Globalization.NumberStyles.Currency, Nothing, valPrecio)

        ' Calcular el importe
        Dim valImporte As Decimal = valCantidad * valPrecio

        ' Mostrar el importe en el control correspondiente
        Importe.Text = valImporte.ToString("C2")
    End Sub
    ''' <summary>
    ''' Writes the line in the entry fields to ReqDet, either as a new line or as an update of an
    ''' existing one, depending on GlobalVariables.EditRegReq. After success it reloads the grid,
    ''' recomputes totals through BtnSum and clears the entry fields, so the grid always reflects
    ''' the database.
    ''' </summary>
    Private Sub btnAdd_Click(sender As Object, e As EventArgs) Handles btnAdd.Click
        Dim NoF As Object() ' Define los Obligatorios
        ' NoSKU is required here as well, so a line cannot be added before the header has a SKU.
        ' Each empty field is reported by its Tag.
        NoF = {Codigo, Descripcion, Udm, PrioridadLin, Cantidad, Precio, TipoMov, NoSKU}
        For Each f As Control In NoF
            If f.Text Is Nothing Or IsDBNull(f.Text) Or f.Text = "" Then
                MsgBox("Atención! El campo " & f.Tag & " es obligatorio.", vbInformation, "Mensaje del Sistema")
                Exit Sub
            End If
        Next
        Dim Inserta As String = ""
        ' EditRegReq is set to True only by double-clicking a grid cell. It selects UPDATE for the
        ' line that was loaded; otherwise a new line is inserted.
        If GlobalVariables.EditRegReq = False Then
            Inserta = "INSERT INTO ReqDet (IdReq, NoReq, Linea, Codigo, Descripcion, UDM, Cantidad, Precio, Importe, Prioridad, TipoMov) 
                  VALUES (@IdReq, @NoReq, @Linea, @Codigo, @Descripcion, @UDM, @Cantidad, @Precio, @Importe, @Prioridad, @TipoMov)"
        ElseIf GlobalVariables.EditRegReq = True Then
            ' The update targets the row with this Linea and NoReq, so Linea.Text must still hold
            ' the number loaded from the grid. Editing it would redirect the update to another
            ' line.
            Inserta = "UPDATE ReqDet SET IdReq=@IdReq, NoReq=@NoReq, Codigo=@Codigo, Descripcion=@Descripcion, UDM=@UDM, Cantidad=@Cantidad, 
                  Precio=@Precio, Importe=@Importe, Prioridad=@Prioridad, TipoMov=@TipoMov WHERE Linea=@Linea AND NoReq=@NoReq"
        End If

        Try
            Using con As New SqlConnection(GlobalVariables.cstring)
            Dim cmd As New SqlCommand(Inserta, con)
            con.Open()
            ' IdReq comes from Id.Text, the key obtained when the stub header was inserted; this
            ' ties the line to its header for Grabar's line count and for the renumbering.
            cmd.Parameters.AddWithValue("@IdReq", Id.Text)
            cmd.Parameters.AddWithValue("@NoReq", NoReq.Text)
            cmd.Parameters.AddWithValue("@Linea", Linea.Text)
            cmd.Parameters.AddWithValue("@Codigo", Codigo.Text)
            cmd.Parameters.AddWithValue("@Descripcion", Descripcion.Text)
            cmd.Parameters.AddWithValue("@UDM", Udm.Text)
            cmd.Parameters.AddWithValue("@Cantidad", Cantidad.Text)
            cmd.Parameters.AddWithValue("@Precio", CDbl(Precio.Text))
            cmd.Parameters.AddWithValue("@Importe", CDbl(Importe.Text))
            cmd.Parameters.AddWithValue("@Prioridad", PrioridadLin.Text)
            cmd.Parameters.AddWithValue("@TipoMov", TipoMov.Text)
            cmd.ExecuteNonQuery()
            con.Close()
            End Using

            ' The grid is reloaded from the database before totalling, because TotalizaReq sums
            ' the grid's Importe cells.
            CargarDGVDatos() ' Cargamos los datos en el control DataGridView
            ' EditRegReq is reset only after a successful write, so a failed update leaves the
            ' form in edit mode for a retry.
            GlobalVariables.EditRegReq = False
            ' PerformClick runs BtnSum's handler, which resets IVA to zero; after adding a line,
            ' the tax button must be pressed again to apply 8% or 16%.
            BtnSum.PerformClick()
            LimpiarDet()
        Catch ex As Exception
            MsgBox(ex.ToString) ' Ocurrió un error al actualizar los datos
        End Try

    End Sub

    ''' <summary>
    ''' Totals without tax: it sums the lines, zeroes the rate and the tax, copies SubTotal to Total
    ''' and rechecks the SKU budget. btnAdd and btnDel call this through PerformClick.
    ''' </summary>
    Private Sub BtnSum_Click(sender As Object, e As EventArgs) Handles BtnSum.Click
        TotalizaReq()
        ' Writing 0 to PrcIva and Iva means ApruebaSKU then compares the untaxed subtotal against
        ' the budget.
        PrcIva.Text = 0
        Iva.Text = 0
        Total.Text = SubTotal.Text
        ApruebaSKU()

    End Sub

    ''' <summary>
    ''' Same as BtnSum except that Iva shows "0.00"; the budget check again uses the subtotal as the
    ''' total.
    ''' </summary>
    Private Sub btnIva0_Click(sender As Object, e As EventArgs) Handles btnIva0.Click
        TotalizaReq()
        PrcIva.Text = 0
        Iva.Text = "0.00"
        Total.Text = SubTotal.Text
        ApruebaSKU()

    End Sub

    ''' <summary>
    ''' Applies 8% tax: with SubTotal $1,000.00, the tax is 80 and Total becomes $1,080.00, and the
    ''' budget is then checked against that taxed total.
    ''' </summary>
    Private Sub BtnIva8_Click(sender As Object, e As EventArgs) Handles BtnIva8.Click

        TotalizaReq()
        PrcIva.Text = 0.08 ' IVA deseado
        ' SubTotal.Text holds currency text from TotalizaReq; the implicit conversion to Double
        ' turns "$1,000.00" into 1000.
        Dim SubTotalVal As Double = SubTotal.Text ' Convierte el valor del SubTotal a número decimal
        Dim calcIVA As Double = SubTotalVal * 0.08 ' Se calcula el IVA
        Dim calcTotal As Double = SubTotalVal + calcIVA
        ' The tax and total are shown with the "c2" currency format, which the save and budget
        ' routines parse back.
        Iva.Text = calcIVA.ToString("c2")
        Total.Text = calcTotal.ToString("c2")
        ApruebaSKU()

    End Sub

    ''' <summary>
    ''' Applies 16% tax: with SubTotal $1,000.00, the tax is 160 and Total becomes $1,160.00, and
    ''' the budget check then runs on the taxed total.
    ''' </summary>
    Private Sub btnIva16_Click(sender As Object, e As EventArgs) Handles btnIva16.Click

        TotalizaReq()
        PrcIva.Text = 0.16 ' IVA deseado
        Dim SubTotalVal As Double = SubTotal.Text ' Convierte el valor del SubTotal a número decimal
        Dim calcIVA As Double = SubTotalVal * 0.16 ' Se calcula el IVA
        Dim calcTotal As Double = SubTotalVal + calcIVA
        Iva.Text = calcIVA.ToString("c2")
        Total.Text = calcTotal.ToString("c2")
        ApruebaSKU()

    End Sub

    ''' <summary>
    ''' Sums the Importe cell of every grid row into SubTotal as currency: rows of 37.5 and 100 give
    ''' "$137.50". An empty grid gives "$0.00".
    ''' </summary>
    Sub TotalizaReq()
        ' This local Total hides the form's Total text box inside this method, so the box itself
        ' is not touched here.
        Dim Total As Double = 0
        For Each row As DataGridViewRow In DGVDatos.Rows
            ' Val turns each cell value into a number; a null cell contributes 0.
            Total += Val(row.Cells("Importe").Value)
        Next
        SubTotal.Text = Total.ToString("C2")
    End Sub

    ''' <summary>
    ''' Deletes the line shown in the entry fields, after confirmation. Linea.Text identifies it, so
    ''' a line must first be loaded by double-clicking the grid. The remaining lines are then
    ''' renumbered without gaps and the totals rebuilt.
    ''' </summary>
    Private Sub btnDel_Click(sender As Object, e As EventArgs) Handles btnDel.Click
        If Linea.Text Is Nothing Or IsDBNull(Linea.Text) Or Linea.Text = "" Then
            MsgBox("Atención! Cargue una partida para eliminar.", vbInformation, "Mensaje del Sistema")
        Else
            If MsgBox("Seguro(a) de eliminar la partida actual?", vbYesNo, "Mensaje del Sistema") = vbYes Then
                ' Creamos la instrucción SQL para eliminar el registro
                Dim sql As String = "DELETE FROM ReqDet WHERE NoReq=@NoReq AND Linea=@Linea"
                Try
                    ' Ejecutamos la instrucción SQL
                    Using con As New SqlConnection(GlobalVariables.cstring)
                    ' The delete matches both NoReq and Linea, so only that line of this
                    ' requisition is removed.
                    Dim cmd As New SqlCommand(sql, con)
                    con.Open()
                    cmd.Parameters.AddWithValue("@NoReq", NoReq.Text)
                    cmd.Parameters.AddWithValue("@Linea", Linea.Text)
                    cmd.ExecuteNonQuery()
                    con.Close()
                    End Using
                    MsgBox("Atención! Partida eliminada exitosamente.", vbInformation, "Mensaje del Sistema") ' Mostramos un mensaje de confirmación
                    ' The grid is reloaded first so that the deleted row is gone before
                    ' ReEnumeraLineas walks the rows.
                    CargarDGVDatos() ' Cargamos los datos en el control DataGridView
                    ReEnumeraLineas() ' Función para reenumerar los renglones
                    ' A second reload shows the new Linea values, since the renumbering wrote them
                    ' only to the database.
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

    ''' <summary>
    ''' Rewrites Linea as 1, 2, 3… in the grid's current row order, which CargarDGVDatos sorts by
    ''' Linea. Each row is updated by its own ReqDet Id within this requisition's Id.
    ''' </summary>
    Sub ReEnumeraLineas()
        Dim cont As Integer = 0
        ' IdReq is taken from the header Id, while CargarDGVDatos loads lines by NoReq; the two
        ' must refer to the same requisition for the updates to match.
        Dim CVar As String = Id.Text
        Dim Var2 As String = ""

        For Each row As DataGridViewRow In DGVDatos.Rows
            cont += 1
            ' The hidden Id column distinguishes rows during the renumbering, since Linea values
            ' change while the loop runs.
            Var2 = row.Cells("Id").Value 'Variable para extraer el ID y generar diferenciar de la clave
            ActualizaLineadetalle(cont, CVar, Var2) 'Envia la instrucción para actualizar la linea actual y nueva

        Next
    End Sub
    ''' <summary>
    ''' Updates one line's number, opening a connection for each call; an error is shown as a
    ''' message and the caller carries on with the next row.
    ''' </summary>
    Sub ActualizaLineadetalle(ByVal NoLin As Integer, ByVal NoReg As String, ByVal Id As String)
        Try
            Using cnn As New SqlConnection(GlobalVariables.cstring)
                ' Matching on both IdReq and the row Id limits the update to a line of the current
                ' requisition.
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

    ''' <summary>
    ''' Empties only the line-entry controls; the header and the grid are untouched.
    ''' </summary>
    Sub LimpiarDet()
        Dim VarCtrol As Object() ' Define los Obligatorios
        VarCtrol = {Linea, Codigo, Descripcion, Udm, PrioridadLin, Cantidad, Precio, Importe, TipoMov}
        For Each f As Control In VarCtrol
            f.Text = ""
        Next
    End Sub


    ''' <summary>
    ''' Copies the double-clicked row into the entry fields and switches btnAdd to update mode by
    ''' setting EditRegReq. Cells are read by column name, so the names in CargarDGVDatos' SELECT
    ''' must stay as they are.
    ''' </summary>
    Private Sub DGVDatosDatos_CellContentDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGVDatos.CellContentDoubleClick

        Try
            Linea.Text = DGVDatos.CurrentRow.Cells("Linea").Value
            Codigo.Text = DGVDatos.CurrentRow.Cells("Codigo").Value
            Descripcion.Text = DGVDatos.CurrentRow.Cells("Descripcion").Value
            Udm.Text = DGVDatos.CurrentRow.Cells("UDM").Value
            PrioridadLin.Text = DGVDatos.CurrentRow.Cells("Prioridad").Value
            Cantidad.Text = DGVDatos.CurrentRow.Cells("Cantidad").Value
            ' Price and amount are shown as currency, matching what Precio_Enter and
            ' CalcularImporte expect to parse.
            Precio.Text = FormatCurrency(CDbl(DGVDatos.CurrentRow.Cells("Precio").Value))
            Importe.Text = FormatCurrency(CDbl(DGVDatos.CurrentRow.Cells("Importe").Value))
            TipoMov.Text = DGVDatos.CurrentRow.Cells("TipoMov").Value

            ' The edit flag is set last, so a failure while reading a cell leaves btnAdd in insert
            ' mode.
            GlobalVariables.EditRegReq = True


        Catch ex As Exception
            MsgBox(ex.ToString) ' Ocurrió un error al actualizar los datos
        End Try

    End Sub


    ''' <summary>
    ''' Loads a requisition when Enter is pressed in the search combo, using the same parsing as a
    ''' list selection.
    ''' </summary>
    Private Sub CboBusReq_KeyDown(sender As Object, e As KeyEventArgs) Handles CboBusReq.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Items read like "125-Proveedor", from the CONCAT expression passed to TwoColCombo,
            ' so the text before the first hyphen is parsed with CInt: 125 is passed to CargaForm.
            ' Text that does not start with a number makes CInt throw.
            Dim Var As String = CStr(CInt((Me.CboBusReq.Text).Split("-")(0)))
            CargaForm(Var)
        End If
    End Sub

    ''' <summary>
    ''' Picking an item from the list loads it immediately, through the same parse as the Enter key.
    ''' </summary>
    Private Sub CboBusReq_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles CboBusReq.SelectionChangeCommitted
        Dim Var As String = CStr(CInt((Me.CboBusReq.Text).Split("-")(0)))
        CargaForm(Var)
    End Sub

    ''' <summary>
    ''' Loads a requisition by its NoReq after the access check, filling the header, including Id,
    ''' from Req and the lines from ReqDet. The buttons are then set by status. If no row has that
    ''' number, the controls keep their previous contents.
    ''' </summary>
    Sub CargaForm(ByVal VarNumeroReq As Integer)
        ' The same PassReg and FrmAcceso pattern as the other guarded actions; a failed check
        ' shows a message and loads nothing.
        If PassReg = False Then
            GlobalVariables.VarOpcion = "Requisiciones"
            FrmAcceso.ShowDialog()
        Else
            GlobalVariables.VarClaveOK = True
        End If
        If GlobalVariables.VarClaveOK = True Then
            PassReg = True
            Dim cnn As New SqlConnection(GlobalVariables.cstring)
            ' The parameter is an Integer, so the concatenated criterion is always a plain number.
            Dim sql As String = "SELECT * FROM Req WHERE NoReq=" & VarNumeroReq
            Try
                Dim cmd As New SqlCommand(sql, cnn)
                cnn.Open()
                Dim dr As SqlDataReader = cmd.ExecuteReader
                ' Id is read from the row here, so the line operations and the duplicate command
                ' work on the loaded requisition.
                If dr.HasRows Then
                    dr.Read()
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
                    ' Any status other than PENDIENTE locks the header and disables Eliminar and
                    ' Grabar, the same rule ActualizarForm applies.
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

                ' Loading disarms the approval combos, so a password typed for a previous
                ' requisition cannot drive a decision on this one.
                VarActivoCorreo = False

            Catch ex As Exception
                MsgBox(ex.ToString, MsgBoxStyle.Critical)
            Finally
                cnn.Dispose()
            End Try
        Else
            MsgBox("Contraseña incorrecta o usuario no autorizado", vbInformation, "Mensaje del Sistema")
        End If
    End Sub

    ''' <summary>
    ''' These handlers are attached to their events but run no code.
    ''' </summary>
    Private Sub Proveedor_Validated(sender As Object, e As EventArgs) Handles Proveedor.Validated
    End Sub

    Private Sub Proveedor_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Proveedor.KeyDown
    End Sub


    ''' <summary>
    ''' The drop-down handler runs no code; the SKU list comes from the filtered fill done at load.
    ''' </summary>
    Private Sub NoSKU_DropDown(sender As Object, e As EventArgs) Handles NoSKU.DropDown
    End Sub

    ''' <summary>
    ''' Copies the SKU's budget, available amount, client and currency from SKUMaster into the
    ''' header when the SKU box is left. The currency is turned into the short code ApruebaSKU
    ''' reads: "PESOS - MXN" becomes MXN and "DOLAR - USD" becomes USD.
    ''' </summary>
    Private Sub NoSKU_Validated(sender As Object, e As EventArgs) Handles NoSKU.Validated
        Dim VarPPTO As Double = DLookupNum("Presupuesto", "SKUMaster", "NoSKU='" & NoSKU.Text.Replace("'", "''") & "'")
        Dim VarDISP As Double = DLookupNum("Disponible", "SKUMaster", "NoSKU='" & NoSKU.Text.Replace("'", "''") & "'")
        Dim VarMonSKU As String = DLookup("MonedaSKU", "SKUMaster", "NoSKU='" & NoSKU.Text.Replace("'", "''") & "'")
        Cliente.Text = DLookup("Cliente", "SKUMaster", "NoSKU='" & NoSKU.Text.Replace("'", "''") & "'")
        Presupuesto.Text = VarPPTO.ToString("C2")
        Disponible.Text = VarDISP.ToString("C2")
        ' Any other currency value leaves MonedaSKU unchanged, and ApruebaSKU then reports an
        ' unrecognized currency unless Moneda matches.
        If VarMonSKU = "PESOS - MXN" Then
            MonedaSKU.Text = "MXN"
        ElseIf VarMonSKU = "DOLAR - USD" Then
            MonedaSKU.Text = "USD"
        End If
    End Sub

    ''' <summary>
    ''' Enter in the SKU box runs the same lookups as leaving it, so the budget fields are filled
    ''' before the user moves on.
    ''' </summary>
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

    ''' <summary>
    ''' The Solicitante list shows "Nombre-Depto" strings. On Enter, "Nombre-Depto" leaves "Nombre"
    ''' in the combo and puts "Depto" into Depto. Text without a hyphen stays whole and Depto is
    ''' untouched.
    ''' </summary>
    Private Sub Solicitante_KeyDown(sender As Object, e As KeyEventArgs) Handles Solicitante.KeyDown
        If (Solicitante.Text Is Nothing Or IsDBNull(Solicitante.Text) Or Solicitante.Text = "") Then
        Else
            If e.KeyCode = Keys.Enter Then
                Dim SplitVariable As String()
                ' Only the first two pieces are used, so any text after a second hyphen is
                ' dropped.
                SplitVariable = Solicitante.Text.Split("-")
                Solicitante.Text = SplitVariable(0)
                If SplitVariable.Length > 1 Then
                    Depto.Text = SplitVariable(1)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Leaving the box applies the same split as Enter, so Solicitante holds only the name when it
    ''' is saved and when the notices look up the requester's e-mail.
    ''' </summary>
    Private Sub Solicitante_Validated(sender As Object, e As EventArgs) Handles Solicitante.Validated
        If (Solicitante.Text Is Nothing Or IsDBNull(Solicitante.Text) Or Solicitante.Text = "") Then
        Else
            Dim SplitVariable As String()
            SplitVariable = Solicitante.Text.Split("-")
            Solicitante.Text = SplitVariable(0)
            If SplitVariable.Length > 1 Then
                Depto.Text = SplitVariable(1)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Focus moves to the SKU box after CargoA, whether the user presses Enter or leaves the box.
    ''' </summary>
    Private Sub CargoA_Validated(sender As Object, e As EventArgs) Handles CargoA.Validated
        NoSKU.Focus()
    End Sub

    Private Sub CargoA_KeyDown(sender As Object, e As KeyEventArgs) Handles CargoA.KeyDown
        If e.KeyCode = Keys.Enter Then
            NoSKU.Focus()
        End If
    End Sub


#Region "Autorizar Compra"
    ''' <summary>
    ''' A password under the "Admin. Compras" option makes the matching user the requisition's
    ''' Capturo, records that in Req at once, and unlocks every header, status and process control,
    ''' whatever the current status.
    ''' </summary>
    Private Sub AdminCompras_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles AdminCompras.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' ObtenerClave's result is stored in the shared VarClaveOK, so this check also decides
            ' what the other guarded actions see until it is set again.
            VarClaveOK = ObtenerClave("Admin. Compras", AdminCompras.Text)
            If VarClaveOK = True Then
                varUsuarioAcceso = DLookup("Usuario", "Claves", "Clave='" & Replace(AdminCompras.Text, "'", "''") & "' and Opcion='Admin. Compras'")
                Capturo.Text = varUsuarioAcceso
                ' NoReqSql supplies the number as digits, or NULL for a non-numeric NoReq;
                ' NoReq=NULL matches no row, so nothing is updated in that case.
                QryInsUpDel("UPDATE Req SET " & "Capturo ='" & Replace(Capturo.Text, "'", "''") & "'" & " WHERE NoReq=" & NoReqSql() & "")
                BtnEliminar.Enabled = True
                BtnGrabar.Enabled = True
                btnImprimir.Enabled = True
                BtnDuplicar.Enabled = True
                ' Unlocks the header even when the status is not PENDIENTE, which otherwise keeps
                ' it locked.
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
    ''' <summary>
    ''' Acts on the current Estatus: LIBERADA prepares the authorization mail and COTIZADA the
    ''' quotation request to the supplier, and either way the status is then written to Req. Any
    ''' other status does nothing.
    ''' </summary>
    Private Sub btnProcesar_Click(sender As System.Object, e As System.EventArgs) Handles btnProcesar.Click
        ' The status is stored only after the mail routine returns, since the mail forms are shown
        ' modally inside it.
        If Estatus.Text = "LIBERADA" Then
            SolicitaAutorizacion()

            ' The status text has its single quotes doubled before being placed in the statement.
            QryInsUpDel("UPDATE Req SET " &
            "Estatus ='" & Replace(Estatus.Text, "'", "''") & "'" & " WHERE NoReq=" & NoReqSql() & "")

        ElseIf Estatus.Text = "COTIZADA" Then
            SolicitaCotizacion()

            QryInsUpDel("UPDATE Req SET " &
          "Estatus ='" & Replace(Estatus.Text, "'", "''") & "'" & " WHERE NoReq=" & NoReqSql() & "")
        End If

    End Sub


    ''' <summary>
    ''' Prepares the authorization mail in a fixed sequence: it renders the requisition report to a
    ''' PDF through a hidden report form, reads the recipients from Buzones for AutRequisicion,
    ''' fills the mail form and shows it modally. Nothing happens when NoReq is empty.
    ''' </summary>
    Public Sub SolicitaAutorizacion()
        If NoReq.Text Is Nothing Or IsDBNull(NoReq.Text) Or NoReq.Text = "" Then
            MsgBox("Atención! No existe Requisición de Compra para autorizar. Por favor carge una para continuar.", MsgBoxStyle.Information, "Mensaje del Sistema")
        Else
            VarNombreForm = "Requisición"
            varTipoReporte = "REQUISICION"
            GlobalVariables.NoReq = NoReq.Text
            ' The shared VarNombreForm, varTipoReporte and GlobalVariables.NoReq are set before
            ' the report form is created, so they are already in place when it renders.
            Dim frm As New FrmRepUniVCom
            frm.lblEncabezado.Text = "Reporte: Requisición Electrónica"
            frm.Text = "Reporte: Requisición Electrónica"
            ' Show then Hide creates the form before CreaPDFReq is called; the form is closed once
            ' the PDF call returns.
            frm.Show()
            frm.Hide()
            frm.CreaPDFReq()
            frm.Close()

            ' Trim removes surrounding spaces from the stored mailbox list before it becomes the
            ' recipient.
            BuzonCompleto = Trim(DLookup("Buzones", "Buzones", "Depto='AutRequisicion'"))

            ' The mail form's default instance is created by Show and Hide, then its fields are
            ' cleared and refilled, so text from an earlier message does not carry over.
            frmMail.Show()
            frmMail.Hide()

            frmMail.Para.Text = ""
            frmMail.Asunto.Text = ""
            frmMail.Adjunto1.Text = ""
            frmMail.Mensaje.Text = ""

            frmMail.Para.Text = BuzonCompleto
            frmMail.Asunto.Text = "Notificación Mensajeria Interna - Requisición de Compra No.: " & GlobalVariables.NoReq
            ' The attachment path names the file after the requisition number, so it matches the
            ' number used when the PDF was created.
            frmMail.Adjunto1.Text = "C:" & "\" & "LORDEREL" & "\" & "PDFs" & "\" & "Requisición" & "-" & GlobalVariables.NoReq & ".pdf"
            Dim VarMensaje As String
            VarMensaje = "Buen dia, adjunto al presente Requisición de Compra para su autorización." & vbCrLf & vbCrLf & vbCrLf &
          "Mensajeria interna." & vbCrLf & "LORDEREL Ver. 2.0" & vbCrLf & vbCrLf &
          "PD. Por favor NO RESPONDA a este correo... solo es de carácter informativo, si no puede ver este documento favor de bajar el Acrobat Reader."
            frmMail.Mensaje.Text = VarMensaje

            frmMail.ShowDialog()

        End If

    End Sub

    ''' <summary>
    ''' Prepares the quotation request for the supplier: it renders the quotation PDF through the
    ''' hidden report form, reads the supplier's two addresses from proveedores, fills the mail form
    ''' and shows it modally.
    ''' </summary>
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

            ' Both addresses come from the supplier row whose razonsoc matches Proveedor.Text
            ' exactly.
            Dim VarSPC As String = DLookup("email1", "proveedores", "razonsoc = '" & Replace(Proveedor.Text, "'", "''") & "'")
            Dim VarGTC As String = DLookup("email2", "proveedores", "razonsoc = '" & Replace(Proveedor.Text, "'", "''") & "'")

            ' With only email1 the recipient is email1. When email2 is present the recipient
            ' becomes "email1, email2", and with email1 empty that gives ", email2". With neither
            ' present, BuzonCompleto keeps its earlier value.
            If VarSPC <> "" Then
                BuzonCompleto = VarSPC
            End If

            If VarGTC <> "" Then
                BuzonCompleto = VarSPC & ", " & VarGTC
            End If


            ' The same pattern as SolicitaAutorizacion: the default instance is created by Show
            ' and Hide, its fields are cleared, refilled and then shown modally.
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

    ''' <summary>
    ''' Pre-authorization step. Only LIBERADA, RECHAZADA and PRE-AUTORIZADA requisitions accept a
    ''' password. Enter with a valid "Pre-Autorizar Requisiciones" password records the user as
    ''' NombrePre, enables the SI/NO combo and motive, and arms VarActivoCorreo.
    ''' </summary>
    Private Sub ClavePre_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles ClavePre.KeyDown

        ' The status test runs before the key test, so in any other status every key press shows
        ' the message and empties the box.
        If Estatus.Text = "LIBERADA" Or Estatus.Text = "RECHAZADA" Or Estatus.Text = "PRE-AUTORIZADA" Then
            If e.KeyCode = Keys.Enter Then

                ' VarClaveOK is the shared flag, so a successful check here also lets later
                ' guarded actions through.
                VarClaveOK = ObtenerClave("Pre-Autorizar Requisiciones", ClavePre.Text)
                If VarClaveOK = True Then
                    ' The user name is read back by the same password and option, and NombrePre is
                    ' written to Req immediately rather than waiting for Grabar.
                    varUsuarioAcceso = DLookup("Usuario", "Claves", "Clave='" & Replace(ClavePre.Text, "'", "''") & "' and Opcion='Pre-Autorizar Requisiciones'")
                    NombrePre.Text = varUsuarioAcceso
                    QryInsUpDel("UPDATE Req SET " & "NombrePre ='" & Replace(NombrePre.Text, "'", "''") & "'" & " WHERE NoReq=" & NoReqSql() & "")
                    ' Arming VarActivoCorreo lets exactly one CboPre choice take effect; the
                    ' choice handler sets it back to False.
                    CboPre.Enabled = True
                    MotivoPre.Enabled = True
                    VarActivoCorreo = True
                Else
                    MsgBox("Password incorrecto o usuario no autorizado.", MsgBoxStyle.Information, "Mensaje del Sistema")
                End If
            End If
        ElseIf Estatus.Text = "AUTORIZADA" Then
            ' An AUTORIZADA requisition has already been deducted from the SKU budget by
            ' AfectaSKU, so no further approval is accepted.
            MessageBox.Show("Atención!, esta requisición ya fue AUTORIZADA y afectado el SKU, imposible continuar.", "Mensaje del Sistema", MessageBoxButtons.OK, MessageBoxIcon.Information)
            ClavePre.Text = ""
            Exit Sub
        Else
            MessageBox.Show("Atención!, Requisición NO LIBERADA por compras, imposible autorizar.", "Mensaje del Sistema", MessageBoxButtons.OK, MessageBoxIcon.Information)
            ClavePre.Text = ""
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Final authorization step with the same status gate and flow as ClavePre, using the
    ''' "Autorizar Requisiciones" option, NombreAut and the CboAut and MotivoAut controls.
    ''' </summary>
    Private Sub ClaveAut_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles ClaveAut.KeyDown


        ' PRE-AUTORIZADA is accepted, and so are LIBERADA and RECHAZADA; whether the amount needed
        ' pre-authorization is checked later by RevPreValidacion.
        If Estatus.Text = "LIBERADA" Or Estatus.Text = "RECHAZADA" Or Estatus.Text = "PRE-AUTORIZADA" Then
            If e.KeyCode = Keys.Enter Then

                VarClaveOK = ObtenerClave("Autorizar Requisiciones", ClaveAut.Text)
                If VarClaveOK = True Then
                    varUsuarioAcceso = DLookup("Usuario", "Claves", "Clave='" & Replace(ClaveAut.Text, "'", "''") & "' and Opcion='Autorizar Requisiciones'")
                    NombreAut.Text = varUsuarioAcceso
                    QryInsUpDel("UPDATE Req SET " & "NombreAut ='" & Replace(NombreAut.Text, "'", "''") & "'" & " WHERE NoReq=" & NoReqSql() & "")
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

    ''' <summary>
    ''' Applies the pre-authorization decision only when armed by a valid ClavePre password. NO
    ''' marks the requisition RECHAZADA; SI marks it PRE-AUTORIZADA and offers to notify the
    ''' requester. Each decision is written to Req immediately and disarms the combo.
    ''' </summary>
    Private Sub CboPre_SelectionChangeCommitted(sender As System.Object, e As System.EventArgs) Handles CboPre.SelectionChangeCommitted

        ' Without the armed flag a change in the combo does nothing and writes nothing.
        If VarActivoCorreo = True Then
            ' For NO, the rejection notice is not sent here; it is offered once a motive is chosen
            ' in MotivoPre, whose handler requires CboPre to read NO.
            If CboPre.SelectedItem.ToString() = "NO" Then
                Estatus.Text = "RECHAZADA"
                MessageBox.Show("Atención!, Indique Mótivo de rechazo.", "Mensaje del Sistema", MessageBoxButtons.OK, MessageBoxIcon.Information)
                QryInsUpDel("UPDATE Req SET " & "CboPre ='" & "NO" & "'" & " WHERE NoReq=" & NoReqSql() & "")
                QryInsUpDel("UPDATE Req SET " & "Estatus ='" & "RECHAZADA" & "'" & " WHERE NoReq=" & NoReqSql() & "")
                VarActivoCorreo = False
                Exit Sub
            End If

            ' For SI, the status is written before the notice is offered, so the database stays
            ' updated even if the user declines the notification.
            If CboPre.SelectedItem.ToString() = "SI" Then
                Estatus.Text = "PRE-AUTORIZADA"
                QryInsUpDel("UPDATE Req SET " & "CboPre ='" & "SI" & "'" & " WHERE NoReq=" & NoReqSql() & "")
                QryInsUpDel("UPDATE Req SET " & "Estatus ='" & "PRE-AUTORIZADA" & "'" & " WHERE NoReq=" & NoReqSql() & "")

                VarActivoCorreo = False

                ' The requester's address is looked up by the name before the first hyphen in
                ' Solicitante, in the Departamentos table.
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

    ''' <summary>
    ''' Applies the final decision when armed by ClaveAut. NO rejects the requisition. SI authorizes
    ''' it only if RevPreValidacion passes, then deducts the total from the SKU budget and offers a
    ''' notice. If the check fails, the SI choice is cleared in the form and in Req.
    ''' </summary>
    Private Sub CboAut_SelectionChangeCommitted(sender As System.Object, e As System.EventArgs) Handles CboAut.SelectionChangeCommitted

        If VarActivoCorreo = True Then
            ' Rejection mirrors CboPre: status and choice are written immediately, and the notice
            ' is offered once MotivoAut is picked.
            If CboAut.SelectedItem.ToString() = "NO" Then
                Estatus.Text = "RECHAZADA"
                MessageBox.Show("Atención!, Indique Mótivo de rechazo.", "Mensaje del Sistema", MessageBoxButtons.OK, MessageBoxIcon.Information)
                QryInsUpDel("UPDATE Req SET " & "CboAut ='" & "NO" & "'" & " WHERE NoReq=" & NoReqSql() & "")
                QryInsUpDel("UPDATE Req SET " & "Estatus ='" & "RECHAZADA" & "'" & " WHERE NoReq=" & NoReqSql() & "")
                VarActivoCorreo = False
                Exit Sub
            End If

            If CboAut.SelectedItem.ToString() = "SI" Then
                ' RevPreValidacion is False for totals above 1,000 in dollars or 20,000 in pesos
                ' unless CboPre reads SI.
                If (RevPreValidacion) = True Then
                    Estatus.Text = "AUTORIZADA"

                    QryInsUpDel("UPDATE Req SET " & "CboAut ='" & "SI" & "'" & " WHERE NoReq=" & NoReqSql() & "")
                    QryInsUpDel("UPDATE Req SET " & "Estatus ='" & "AUTORIZADA" & "'" & " WHERE NoReq=" & NoReqSql() & "")

                    ' AfectaSKU runs after the status is stored and deducts the converted total
                    ' from SKUMaster's available amount; this is the step that makes an AUTORIZADA
                    ' requisition final.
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
                    ' On failure the combo is disarmed and the stored CboAut is emptied, so a new
                    ' ClaveAut password is needed after pre-authorization.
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

    ''' <summary>
    ''' Decides whether the current Total fits the SKU's available budget and sets AprobSKU to
    ''' PERMITIDA or EXCEDIDA. Grabar is enabled or disabled accordingly, so an exceeding
    ''' requisition cannot be saved. Nothing is written to the database here.
    ''' </summary>
    Public Sub ApruebaSKU()

        Dim NewTotal, Disp As Decimal
        ' TC must be numeric; CDec throws on empty text, so the exchange rate has to be filled
        ' before any total button is pressed.
        Dim VarTC As Decimal = CDec(TC.Text)
        Dim VarMonedaSKU, VarMoneda As String

        ' MonedaSKU holds the short code, while Moneda holds the long name; this maps the code to
        ' the long form so the two can be compared.
        If MonedaSKU.Text = "MXN" Then
            VarMonedaSKU = "PESOS - MXN"
        ElseIf MonedaSKU.Text = "USD" Then
            VarMonedaSKU = "DOLAR - USD"
        End If

        VarMoneda = Moneda.Text.Trim

        ' Values that fail to parse stay zero, so an empty Disponible counts as no budget.
        Decimal.TryParse(Total.Text, NumberStyles.Currency, CultureInfo.CurrentCulture, NewTotal)
        Decimal.TryParse(Disponible.Text, NumberStyles.Currency, CultureInfo.CurrentCulture, Disp)


        ' The total is converted into the SKU's currency. With the SKU in MXN, the requisition in
        ' USD, a total of 100 and TC 17, the total becomes 1,700. With the SKU in USD, the
        ' requisition in MXN and a total of 1,700, it becomes 100. Unmatched pairs stop with a
        ' message and leave AprobSKU as it was.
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

        ' A total equal to the available amount still counts as PERMITIDA.
        If NewTotal <= Disp Then
            AprobSKU.Text = "PERMITIDA"
            BtnGrabar.Enabled = True
        Else
            AprobSKU.Text = "EXCEDIDA"
            BtnGrabar.Enabled = False
            MsgBox("Atención!, el total de esta requisición EXCEDE el presupuesto disponible para este SKU!", MsgBoxStyle.Information, "Mensaje del Sistema")
        End If
    End Sub

    ''' <summary>
    ''' Commits the budget use on authorization. It rereads Presupuesto, Disponible and Utilizado
    ''' from SKUMaster, converts the total to the SKU's currency the same way as ApruebaSKU, and
    ''' then adds it to Utilizado and subtracts it from Disponible when it fits.
    ''' </summary>
    Public Sub AfectaSKU()

        Dim NewTotal, Disp, VarPresup As Decimal
        Dim VarTC As Decimal = CDec(TC.Text)
        Dim VarMonedaSKU, VarMoneda As String


        ' The budget boxes are refreshed from SKUMaster first, so the deduction starts from the
        ' current stored amounts rather than the values shown when the requisition was loaded.
        Dim VarPresupuestoSKU As Double = DLookupNum("Presupuesto", "SKUMaster", "NoSKU='" & Replace(NoSKU.Text, "'", "''") & "'")
        Presupuesto.Text = VarPresupuestoSKU.ToString("C2", CultureInfo.CurrentCulture)
        Dim VarDISPON As Double = DLookupNum("Disponible", "SKUMaster", "NoSKU='" & Replace(NoSKU.Text, "'", "''") & "'")
        Disponible.Text = VarDISPON.ToString("C2", CultureInfo.CurrentCulture)
        ' Utilizado is read only to be increased by this requisition's converted total.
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

        ' Same conversion rule as ApruebaSKU; an unrecognized currency pair stops before any
        ' database write.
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

        ' With Disponible 5,000, Utilizado 3,000 and a converted total of 1,200, the SKU is left
        ' with Utilizado 4,200 and Disponible 3,800.
        If NewTotal <= Disp Then
            VarUTILIZO = VarUTILIZO + NewTotal
            Disp = Disp - NewTotal


            ' SKUMaster is updated before Req, and both updates are separate statements. The
            ' Disponible box keeps showing the amount before the deduction, while Req stores the
            ' amount after it.
            QryInsUpDel("UPDATE SKUMaster SET " & "Utilizado =" & VarUTILIZO & ", Disponible=" & Disp & " WHERE NoSKU='" & Replace(NoSKU.Text, "'", "''") & "'")
            QryInsUpDel("UPDATE Req SET " & "AprobSKU ='" & "PERMITIDA" & "', Presupuesto=" & VarPresup & ", Disponible=" & Disp & " WHERE NoReq=" & NoReqSql() & "")
            AprobSKU.Text = "PERMITIDA"

        Else
            ' When the total does not fit, nothing is deducted; only AprobSKU and the budget
            ' figures are written to Req.
            QryInsUpDel("UPDATE Req SET " & "AprobSKU ='" & "EXCEDIDA" & "', Presupuesto=" & VarPresup & ", Disponible=" & Disp & " WHERE NoReq=" & NoReqSql() & "")
            AprobSKU.Text = "EXCEDIDA"
            MsgBox("Atención!, el total de esta requisición EXCEDE el presupuesto disponible para este SKU!", MsgBoxStyle.Information, "Mensaje del Sistema")
        End If


    End Sub

    ''' <summary>
    ''' Offers a rejection notice to the requester, whose address is found by the name before the
    ''' first hyphen in Solicitante; the two motive handlers call it after storing the motive.
    ''' </summary>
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

    ''' <summary>
    ''' Returns True when the total is within the threshold for its currency (1,000 for DOLAR - USD,
    ''' 20,000 for PESOS - MXN) or when CboPre reads SI. Any case no branch covers, such as a higher
    ''' total with CboPre empty or another currency, returns the default False.
    ''' </summary>
    Public Function RevPreValidacion() As Boolean
        ' Total.Text is compared with numbers through implicit conversion of its currency text, so
        ' $1,500.00 in dollars counts as 1500, above the threshold.
        If Moneda.Text = "DOLAR - USD" Then
            ' With DOLAR - USD and a total of 1,500, CboPre SI gives True, CboPre NO gives False,
            ' and an empty CboPre matches no branch and gives False.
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

    ''' <summary>
    ''' Gives NoReq as invariant digits for the concatenated UPDATE statements: "00123" becomes
    ''' "123" and " 12 " becomes "12". Anything non-numeric becomes the text NULL, so "WHERE
    ''' NoReq=NULL" matches no row.
    ''' </summary>
    Private Function NoReqSql() As String
        Dim Valor As Long
        ' Invariant culture keeps the digits free of any group separator the current culture might
        ' add.
        If Long.TryParse(NoReq.Text, NumberStyles.Integer, CultureInfo.InvariantCulture, Valor) Then
            Return Valor.ToString(CultureInfo.InvariantCulture)
        End If
        Return "NULL"
    End Function

#End Region


    ''' <summary>
    ''' Copies the loaded requisition and its lines into a new PENDIENTE requisition in one SQL
    ''' transaction. It then loads the copy and refreshes its exchange rate and SKU budget from
    ''' current data before rechecking and storing the budget result.
    ''' </summary>
    Private Sub BtnDuplicar_Click(sender As Object, e As EventArgs) Handles BtnDuplicar.Click
        If PassReg = False Then
            GlobalVariables.VarOpcion = "Requisiciones" : FrmAcceso.ShowDialog() 'Abre Ventana de capturo de clave de acceso
        Else
            GlobalVariables.VarClaveOK = True
        End If
        If GlobalVariables.VarClaveOK = True Then
            PassReg = True
            ' The copy is keyed on the header Id, which CargaForm and ActualizarForm both set, so
            ' a requisition must be loaded first.
            Dim origID As Integer = CInt(Id.Text)
            Dim cstring As String = GlobalVariables.cstring
            Dim newID As Integer
            Dim newNoReq As Integer

            ' The batch takes the next NoReq as max plus one (1 for an empty table), copies the
            ' header with the current user and status PENDIENTE, and copies every line with its
            ' original Linea under the new Id and number. It ends by selecting both new keys.
            Dim consulta As String = "
            DECLARE @NewReqID INT,
                    @NewNoReq INT;
            
            BEGIN TRANSACTION;
            
            -- 1) Calcula el nuevo NoReq
            SET @NewNoReq = (SELECT ISNULL(MAX(NoReq),0) + 1 FROM Req);
            
            -- 2) Inserta maestro usando NoReq calculado
            INSERT INTO Req
            (
                NoReq,
                Capturo,
                Estatus,
                Fecha,
                Proveedor,
                Solicitante,
                Depto,
                TipoReq,
                CargoA,
                NoSKU,
                Presupuesto,
                Disponible,
                Cliente,
                MonedaSKU,
                Prioridad,
                Moneda,
                SubTotal,
                PrcIVA,
                Iva,
                Total,
                TC,
                Notas
            )
            SELECT
                @NewNoReq,
                @UsuarioAcceso,
                'PENDIENTE',
                Fecha,
                Proveedor,
                Solicitante,
                Depto,
                TipoReq,
                CargoA,
                NoSKU,
                Presupuesto,
                Disponible,
                Cliente,
                MonedaSKU,
                Prioridad,
                Moneda,
                SubTotal,
                PrcIVA,
                Iva,
                Total,
                TC,
                Notas
            FROM Req
            WHERE Id = @OrigID;
            
            SET @NewReqID = SCOPE_IDENTITY();
            
            -- 3) Inserta detalle usando el nuevo ReqID y el mismo NoReq
            INSERT INTO ReqDet
            (
                IdReq,
                NoReq,         
                Linea,
                Codigo,
                Descripcion,
                UDM,
                Cantidad,
                Precio,
                Importe,
                Prioridad,
                TipoMov
            )
            SELECT
                @NewReqID,
                @NewNoReq,     
                Linea,
                Codigo,
                Descripcion,
                UDM,
                Cantidad,
                Precio,
                Importe,
                Prioridad,
                TipoMov
            FROM ReqDet
            WHERE IdReq = @OrigID;
            
            COMMIT TRANSACTION;
            
            SELECT @NewReqID AS NewReqID, @NewNoReq AS NewNoReq;
            "

            Using cnn As New SqlConnection(cstring)
                Using cmd As New SqlCommand(consulta, cnn)
                    cmd.Parameters.AddWithValue("@OrigID", origID)
                    cmd.Parameters.AddWithValue("@UsuarioAcceso", GlobalVariables.varUsuarioAcceso)

                    cnn.Open()
                    ' Only the final SELECT returns rows, so one Read fills newID and newNoReq; if
                    ' nothing is read, newID stays 0 and the failure message is shown.
                    Using tbl As SqlDataReader = cmd.ExecuteReader
                        If tbl.Read Then
                            newID = Convert.ToInt32(tbl("NewReqID"))
                            newNoReq = Convert.ToInt32(tbl("NewNoReq"))
                        End If
                    End Using
                End Using
            End Using
            ' A positive Id means the batch completed.
            If newID > 0 Then
                MessageBox.Show("Atención! Requisición duplicada con éxito, ID: " & newNoReq & "", "Mensaje del Sistema", MessageBoxButtons.OK, MessageBoxIcon.Information)
                ' CargaForm loads the copy by its new NoReq, and the steps below then refresh the
                ' copied exchange rate and budget figures on screen.
                CargaForm(newNoReq)
                ' The copied TC is replaced by the current shared exchange rate before the budget
                ' is checked again.
                TC.Text = GlobalVariables.VarTipoCambio
                Dim DispoSKU As Double = DLookupNum("Presupuesto", "SKUMaster", "NoSKU='" & NoSKU.Text.Replace("'", "''") & "'")
                Dim DispoDispo As Double = DLookupNum("Disponible", "SKUMaster", "NoSKU='" & NoSKU.Text.Replace("'", "''") & "'")
                Dim DispoMoneda As String = DLookup("MonedaSKU", "SKUMaster", "NoSKU='" & NoSKU.Text.Replace("'", "''") & "'")
                Presupuesto.Text = DispoSKU.ToString("C2")
                Disponible.Text = DispoDispo.ToString("C2")
                If DispoMoneda = "PESOS - MXN" Then
                    MonedaSKU.Text = "MXN"
                ElseIf DispoMoneda = "DOLAR - USD" Then
                    MonedaSKU.Text = "USD"
                End If
                ' ApruebaSKU reruns the budget check with the fresh figures and sets AprobSKU and
                ' Grabar accordingly.
                ApruebaSKU()
                ' The refreshed budget, currency code, rate and check result are stored on the new
                ' header at once, so the copy is consistent even before Grabar.
                QryInsUpDel("UPDATE Req SET Presupuesto =" & CDec(Presupuesto.Text) & ", Disponible=" & CDec(Disponible.Text) & ", MonedaSKU='" & MonedaSKU.Text.Replace("'", "''") & "', TC=" & CDec(TC.Text) & ", AprobSKU='" & AprobSKU.Text.Replace("'", "''") & "' WHERE NoReq=" & CInt(NoReq.Text) & "")
                BtnGrabar.Enabled = True
                TwoColCombo(CboBusReq, "Req", "NoReq", "CONCAT(NoReq, '-',Proveedor) AS DisplayText")
            Else
                MessageBox.Show("Atención, No se pudo duplicar la requisición.", "Mensaje del Sistema", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Else
            MsgBox("Contraseña incorrecta o usuario no autorizado", vbInformation, "Mensaje del Sistema")
        End If
    End Sub

    ''' <summary>
    ''' Opens the requisition list form without blocking this one.
    ''' </summary>
    Private Sub BtnHistorial_Click(sender As Object, e As EventArgs) Handles BtnHistorial.Click
        FrmRequisicionList.Show()
    End Sub

    ''' <summary>
    ''' COTIZADA and LIBERADA cannot be chosen while AprobSKU reads EXCEDIDA; such a choice is
    ''' reverted to PENDIENTE in the box. Nothing is written to the database here.
    ''' </summary>
    Private Sub Estatus_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles Estatus.SelectionChangeCommitted
        If Estatus.SelectedItem.ToString = "COTIZADA" And AprobSKU.Text = "EXCEDIDA" Then
            MessageBox.Show("Atención, Imposible COTIZAR esta requisición por SKU EXCEDIDO.", "Mensaje del Sistema", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Estatus.Text = "PENDIENTE"
        ElseIf Estatus.SelectedItem.ToString = "LIBERADA" And AprobSKU.Text = "EXCEDIDA" Then
            MessageBox.Show("Atención, Imposible LIBERAR esta requisición por SKU EXCEDIDO.", "Mensaje del Sistema", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Estatus.Text = "PENDIENTE"
        End If
    End Sub

    ''' <summary>
    ''' Choosing a supplier limits the article code and description lists to articles where it is
    ''' Proveedor1 or Proveedor2. It clears their selection, sets the defaults REGULAR and PESOS -
    ''' MXN, and moves on to Solicitante.
    ''' </summary>
    Private Sub Proveedor_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles Proveedor.SelectionChangeCommitted

        ' The supplier name has its single quotes doubled before being placed in both criteria.
        LlenarComboCriterio(Codigo, "Articulos", "Codigo", "Proveedor1='" & Proveedor.Text.Replace("'", "''") & "' or Proveedor2='" & Proveedor.Text.Replace("'", "''") & "'", "Codigo")
        LlenarComboCriterio(Descripcion, "Articulos", "Descripcion", "Proveedor1='" & Proveedor.Text.Replace("'", "''") & "' or Proveedor2='" & Proveedor.Text.Replace("'", "''") & "'", "Descripcion")
        Codigo.SelectedIndex = -1
        Descripcion.SelectedIndex = -1
        ' These defaults overwrite any priority and currency already chosen, each time a supplier
        ' is picked.
        Prioridad.Text = "REGULAR"
        Moneda.Text = "PESOS - MXN"
        Solicitante.Focus()
    End Sub

    ''' <summary>
    ''' A pre-authorization motive is stored, and the rejection notice offered, only when CboPre
    ''' reads NO; otherwise the choice is left unsaved until Grabar.
    ''' </summary>
    Private Sub MotivoPre_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles MotivoPre.SelectionChangeCommitted
        If CboPre.Text = "NO" Then
            QryInsUpDel("UPDATE Req SET MotivoPre ='" & MotivoPre.Text.Replace("'", "''") & "' WHERE NoReq=" & CInt(NoReq.Text) & "")
            ReqRechazada()
        End If

    End Sub

    ''' <summary>
    ''' Same rule for the authorization motive, tied to CboAut reading NO.
    ''' </summary>
    Private Sub MotivoAut_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles MotivoAut.SelectionChangeCommitted
        If CboAut.Text = "NO" Then
            QryInsUpDel("UPDATE Req SET MotivoAut ='" & MotivoAut.Text.Replace("'", "''") & "' WHERE NoReq=" & CInt(NoReq.Text) & "")
            ReqRechazada()
        End If

    End Sub

    ''' <summary>
    ''' Receives keys before the focused control because Load sets KeyPreview.
    ''' </summary>
    Private Sub FrmRequisicion_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            ' F8 opens FrmExistArt modally after the usual access check; no other key is handled
            ' here.
            Case Keys.F8
                If PassReg = False Then
                    GlobalVariables.VarOpcion = "Requisiciones" : FrmAcceso.ShowDialog() 'Abre Ventana de capturo de clave de acceso
                Else
                    GlobalVariables.VarClaveOK = True
                End If
                If GlobalVariables.VarClaveOK = True Then
                    PassReg = True
                    Try
                        FrmExistArt.ShowDialog()
                    Catch ex As Exception
                        MsgBox(ex.ToString)
                    End Try
                Else
                    MsgBox("Contraseña incorrecta o usuario no autorizado.", vbInformation, "Mensaje del Sistema")
                End If
        End Select

    End Sub

End Class
