' Drives a borderless Windows Forms screen that creates, loads, edits, prints, mails and deletes
' purchase orders, each kept in SQL Server as a Pedidos header row with PedidosDet line rows. A
' new order inserts its header at once to get the IdReg identity. Lines entered through the Codigo
' or Descripcion lookups, priced by CalcularImporte and written by btnAddReg can then reference
' that identity before btnGrabar saves the header. After each line add or delete the grid is
' reloaded from the database, and the subtotal, tax and total boxes are recomputed from it. The
' save flag, the cached PassReg authorization and the shared EditRegOCP flag carry state between
' handlers, and the order's status text decides which controls stay editable. Shared globals such
' as NoOCP, VarNombreProv and VarClaveOK pass values to and from the other forms this screen
' opens.
Imports System.Data.SqlClient
Imports Microsoft.Reporting.WinForms
Imports System.Text.Json
Imports System.Net.Http
Imports System.Net.Http.Headers
Imports System.Text.Json.Serialization
Imports System.Globalization

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmPedidos
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents MetodoEnv As ComboBox
    Friend WithEvents Capturo As TextBox
    Friend WithEvents BindingSource1 As BindingSource
    Friend WithEvents btnMail As Button
    Friend WithEvents btnHistorial As Button
    Friend WithEvents BtnIva8 As Button
    Friend WithEvents btnCatMetodo As PictureBox
    Friend WithEvents btnMinimizar As PictureBox
    Friend WithEvents Cantidad As TextBox
    Friend WithEvents Label37 As Label
    Friend WithEvents CboBusOC As ComboBox
    Friend WithEvents NoReq As TextBox
    Friend WithEvents Label23 As Label
    Friend WithEvents btnReqs As Button
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents btnMailReq As Button
    Friend WithEvents Moneda As TextBox
    Friend WithEvents NoSKU As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents ClienteSKU As TextBox
    Friend WithEvents Label24 As Label

    Dim varMensaje As String
    ''' <summary>
    ''' Recipient list handed to the mail forms; btnMail fills it from the supplier's two stored
    ''' addresses and btnMailReq from the grid's Email column, each overwriting what the other left.
    ''' </summary>
    Dim BuzonCompleto As String

    Dim Ds As DataSet

    ''' <summary>
    ''' Catalog price read by the last CargaRegistro or CargaRegistroDesc call; btnAddReg compares
    ''' the entered price with it to decide whether to rewrite the article's prices.
    ''' </summary>
    Dim PrecioEncontrado As Double


    ''' <summary>
    ''' True from the moment btnNuevo inserts a header row until btnGrabar saves it or btnCancelar
    ''' deletes it; while it is set, closing the form and starting another order are refused.
    ''' </summary>
    Public save As Boolean = False


    ''' <summary>
    ''' Caches a passed access check for this form instance: after one approval, later actions set
    ''' VarClaveOK themselves instead of showing FrmAcceso again. Load resets it, so each opening of
    ''' the form asks once.
    ''' </summary>
    Private PassReg As Boolean

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' Declared with empty bodies; the DllImport attribute binds each call to the user32 export of
    ''' the same name.
    ''' </summary>
    <System.Runtime.InteropServices.DllImport("user32.Dll")> Private Shared Sub ReleaseCapture()
    End Sub

    <System.Runtime.InteropServices.DllImport("user32.Dll")> Private Shared Sub SendMessage(ByVal hWnd As IntPtr, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As Integer)
    End Sub
#End Region

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' MyBase.Dispose sits in Finally so the form itself is disposed even if disposing the
        ' designer components throws.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub


    ''' <summary>
    ''' Acts only while the left button is held; mouse capture is released before the message is
    ''' sent, and the message goes to the form's own handle rather than the panel's.
    ''' </summary>
    Private Sub PanelBarraTitulo_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PanelBarraTitulo.MouseMove
        If e.Button <> MouseButtons.Left Then Exit Sub
        ReleaseCapture()
        SendMessage(Me.Handle, &H112, &HF012, 0)
    End Sub
    ''' <summary>
    ''' Mirrors the title-panel handler so that pressing on the label behaves the same way.
    ''' </summary>
    Private Sub lblEmpresa_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblEmpresa.MouseMove
        If e.Button <> MouseButtons.Left Then Exit Sub
        ReleaseCapture()
        SendMessage(Me.Handle, &H112, &HF012, 0)
    End Sub

    Private Sub btnCerrar_Click(sender As Object, e As EventArgs) Handles btnCerrar.Click
        ' The unsaved-order guard: a header row inserted by btnNuevo already exists in Pedidos
        ' with only Capturo and NoPedido filled, and closing now would leave it that way.
        If save = True Then
            MsgBox("Atención! Hay una Orden de Compra en proceso, Guarda o Cancela para continuar.", MsgBoxStyle.Information)
        Else
            Me.Close()
            CerrarFormulario()
        End If
    End Sub
    Private Sub btnMinimizar_Click(sender As Object, e As EventArgs) Handles btnMinimizar.Click
        Me.WindowState = FormWindowState.Minimized
    End Sub

    ''' <summary>
    ''' Resets the per-opening state and fills the lookup combos from their tables. It then either
    ''' loads the order flagged through OCPFromHist, or starts empty and locked until btnNuevo or a
    ''' search unlocks it.
    ''' </summary>
    Private Sub frmPedidos_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Initialize variables
        PassReg = False
        Me.KeyPreview = True
        save = False

        ' Populate combo boxes
        LlenarCombo(Proveedor, "Proveedores", "RazonSoc", "RazonSoc")
        LlenarCombo(Descripcion, "Articulos", "Descripcion", "Descripcion")
        LlenarCombo(Codigo, "Articulos", "Codigo", "Codigo")
        LlenarCombo(EnviarA, "Compradores", "Comprador", "Comprador")
        LlenarCombo(MetodoEnv, "CatMetodoEnv", "Concepto", "Concepto")
        ' The search combo shows each order as its number, a hyphen and the supplier, e.g.
        ' 125-PROVEEDOR X; the CboBusOC handlers parse the number back out of that text, so the
        ' format must stay number-first.
        TwoColCombo(CboBusOC, "Pedidos", "NoPedido", "CONCAT(NoPedido, '-',Proveedor) AS DisplayText")

        ' The flag is cleared before loading so the next opening starts empty; LimpiarCampos runs
        ' first because ActualizarForm overwrites only the fields it reads and leaves the rest as
        ' they were.
        If OCPFromHist Then
            OCPFromHist = False
            LimpiarCampos(Me)
            ActualizarForm(NoOCP)
        Else
            BloquearOC(True)
            LimpiarCampos(Me)
        End If
    End Sub
    ''' <summary>
    ''' Loads one order by its IdReg identity into the header fields and the grid, then enables or
    ''' locks editing by status. Unlike CargaForm it asks for no authorization and leaves btnMail as
    ''' it was.
    ''' </summary>
    Public Sub ActualizarForm(IdOrden As Integer)
        IdReg.Text = IdOrden
        Dim Conexion As New SqlConnection(cstring)
        ' The Integer parameter is concatenated into the SQL text; when no row matches, every
        ' field except IdReg stays as it was and no message appears.
        Dim SqlStr = "Select * from Pedidos where IdReg=" & IdOrden
        Try
            Dim SqlCmd As New SqlCommand(SqlStr, Conexion)
            Dim DR As SqlDataReader
            Conexion.Open()
            DR = SqlCmd.ExecuteReader()
            If DR.HasRows Then
                DR.Read()
                ' Each column is assigned straight to a control, so a NULL in any of them makes
                ' the conversion throw; the Catch then shows the exception, with the fields up to
                ' that column filled and the grid not loaded.
                NoPedido.Text = DR.Item("NoPedido")
                NoReq.Text = DR.Item("NoReq")
                Capturo.Text = DR.Item("Capturo")
                Estatus.Text = DR.Item("Estatus")
                Fecha.Value = DR.Item("Fecha")
                FechaEnt.Value = DR.Item("FechaEnt")
                Proveedor.Text = DR.Item("Proveedor")
                EnviarA.Text = DR.Item("EnviarA")
                Direccion.Text = DR.Item("Direccion")
                DireccionEnv.Text = DR.Item("DireccionEnv")
                Atencion.Text = DR.Item("Atencion")
                MetodoEnv.Text = DR.Item("MetodoEnv")
                Obs.Text = DR.Item("Obs")
                Moneda.Text = DR.Item("Moneda")
                ' Money columns are shown as currency text; btnGrabar later turns these same
                ' strings back into numbers with CDbl, so they must stay in a format CDbl reads.
                SubTotal.Text = FormatCurrency(DR.Item("SubTotal"), 2)
                Iva.Text = FormatCurrency(DR.Item("Iva"), 2)
                Total.Text = FormatCurrency(DR.Item("Total"), 2)
                PrcIva.Text = DR.Item("PrcIva")
                Notas.Text = DR.Item("Notas")
                NoSKU.Text = DR.Item("NoSKU")
                ClienteSKU.Text = DR.Item("ClienteSKU")
                ' The grid query uses IdReg.Text, which was set before the reader opened, so the
                ' lines come from the same order.
                CargarDGVDatos()
                ' ABIERTA and ENVIADO MAIL keep the order editable; the two received states and
                ' CANCELADA lock it but still allow printing. Any other status text matches
                ' neither branch and leaves every button as it was.
                If Estatus.Text = "ABIERTA" Or Estatus.Text = "ENVIADO MAIL" Then
                    btnGrabar.Enabled = True
                    btnAddReg.Enabled = True
                    btnDelReg.Enabled = True
                    Codigo.Enabled = True
                    btnCancelar.Enabled = True
                    btnImprimir.Enabled = True
                    btnReqs.Enabled = True
                    btnMailReq.Enabled = True
                    BloquearOC(False)
                ElseIf Estatus.Text = "RECEPCIONADA" Or Estatus.Text = "RECEPCIONADA PARCIAL" Or Estatus.Text = "CANCELADA" Then
                    btnGrabar.Enabled = False
                    btnAddReg.Enabled = False
                    btnDelReg.Enabled = False
                    Codigo.Enabled = False
                    btnCancelar.Enabled = False
                    btnImprimir.Enabled = True
                    btnReqs.Enabled = False
                    btnMailReq.Enabled = False
                    BloquearOC(True)
                End If
            End If

            DR.Close()
            SqlCmd.Dispose()
            Conexion.Close()
        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical)
        Finally
            ' Disposing in Finally closes the connection even when a field assignment throws.
            Conexion.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Enables or disables, as one group, the header fields, the line buttons, the grid and the tax
    ''' buttons. Codigo, btnGrabar, btnCancelar, btnImprimir and the mail buttons are not in the
    ''' list, so callers set them separately.
    ''' </summary>
    Public Sub BloquearOC(ByVal Bloquear As Boolean)
        For Each ctrl As Control In {Fecha, Proveedor, Direccion, EnviarA, DireccionEnv, Atencion, MetodoEnv, btnCatMetodo, btnCompradores, Obs, Notas, Moneda, btnAddReg, btnDelReg, DGVArticulos, btnSubTotal, btnIva0, btnIva16, BtnIva8}
            ctrl.Enabled = Not Bloquear
        Next
    End Sub
    ''' <summary>
    ''' Starts a new order. After the unsaved-order guard and the authorization check it clears the
    ''' form, inserts a header row at once and keeps its identity in IdReg, so lines can be stored
    ''' against it before the header is saved.
    ''' </summary>
    Private Sub btnNuevo_Click(sender As Object, e As EventArgs) Handles btnNuevo.Click
        If save = True Then
            MsgBox("Atención! Hay una Orden de Compra en proceso, Guarda o Cancela para continuar.", MsgBoxStyle.Information)
            Return
        End If
        ' The FrmAcceso result is read from the shared VarClaveOK after the dialog closes; once
        ' PassReg is True, later calls set VarClaveOK to True without showing the dialog.
        If PassReg = False Then
            'Verificar contraseña de personal autorizado para hacer cambios, mandar traer el formulario de Acceso
            VarOpcion = "Orden de Compra"
            FrmAcceso.ShowDialog()
        Else
            VarClaveOK = True
        End If

        If VarClaveOK = True Then
            PassReg = True
            EditRegOCP = False
            LimpiarCampos(Me)
            ' The data source is dropped first because Rows.Clear is not allowed on a bound grid;
            ' the grid returns only when CargarDGVDatos binds a new view.
            DGVArticulos.DataSource = Nothing
            DGVArticulos.Columns.Clear()
            DGVArticulos.Rows.Clear()
            BloquearOC(False)
            Fecha.Value = Date.Today
            Estatus.Text = "ABIERTA"
            ' A single-space custom format only blanks the display; FechaEnt.Value still holds a
            ' date, and btnGrabar saves that Value whatever the picker shows.
            FechaEnt.Format = DateTimePickerFormat.Custom
            FechaEnt.CustomFormat = " "
            Capturo.Text = varUsuarioAcceso
            ' The number is the current maximum plus one, e.g. a highest stored NoPedido of 124
            ' makes this order 125; DMax is read before the insert below writes the new number.
            NoPedido.Text = DMax("NoPedido", "Pedidos") + 1
            ' The batch inserts a header holding only Capturo and NoPedido and returns
            ' SCOPE_IDENTITY, the IdReg of that row, which later becomes the IdPedido of each line
            ' and the key of btnGrabar's UPDATE.
            Dim SqlStr As String = "INSERT INTO Pedidos (Capturo, NoPedido) VALUES(@Capturo, @NoPedido) SELECT SCOPE_IDENTITY()"
            Try
                Using Conexion As New SqlConnection(cstring)
                Dim SqlCmd As New SqlCommand(SqlStr, Conexion)
                Conexion.Open()
                SqlCmd.Parameters.AddWithValue("@Capturo", varUsuarioAcceso)
                SqlCmd.Parameters.AddWithValue("@NoPedido", CInt(NoPedido.Text))
                IdReg.Text = SqlCmd.ExecuteScalar
                Conexion.Close()
                SqlCmd = Nothing
                End Using

                ' Printing and mailing stay off until btnGrabar has written the full header.
                btnGrabar.Enabled = True
                btnImprimir.Enabled = False
                btnCancelar.Enabled = True
                btnMail.Enabled = False
                btnReqs.Enabled = True
                btnMailReq.Enabled = False
                ' Set only after the insert succeeded; from here, closing and another btnNuevo are
                ' refused until the order is saved or deleted.
                save = True
                Proveedor.Focus()
            Catch ex As Exception
                MsgBox(ex.ToString)
            End Try
        Else
            MsgBox("Contraseña incorrecta o usuario no autorizado", MsgBoxStyle.Information, "Mensaje del Sistema")
        End If
    End Sub
    ''' <summary>
    ''' Opens the order report for the loaded order, choosing between two report layouts from the
    ''' text of the shipping address.
    ''' </summary>
    Private Sub btnImprimir_Click(sender As Object, e As EventArgs) Handles btnImprimir.Click
        If NoPedido.Text Is Nothing Or IsDBNull(NoPedido.Text) Or NoPedido.Text = "" Then
            MsgBox("Atención! No existe una Orden de Compra cargada para imprimir, Por favor carge una para continuar.", MsgBoxStyle.Information, "Mensaje del Sistema")
            Exit Sub
        End If

        ' The layout is picked by searching the upper-cased shipping address for two fixed
        ' markers, the MEXICO one first; an address containing neither stops here because no
        ' layout fits it.
        If DireccionEnv.Text.ToUpper.Contains("FENLEVEX - MEXICO") Then
            VarFormatoReporte = "MEXICO"
        ElseIf DireccionEnv.Text.ToUpper.Contains("FENLEVEX - USA") Then
            VarFormatoReporte = "USA"
        Else
            MsgBox("Atención! No Existe un formato de Orden de Compra para esta dirección de envio", MsgBoxStyle.Information, "Mensaje del sistema")
            Exit Sub
        End If

        VarComprador = EnviarA.Text
        varTipoReporte = "ORDEN DE COMPRA"
        ' NoOCP receives the order number, and together with VarComprador and varTipoReporte it is
        ' set before the report form is created.
        NoOCP = NoPedido.Text
        Dim FrmRep As New FrmRepUniVCom
        FrmRep.lblEncabezado.Text = "Reporte: Orden de Compra"
        FrmRep.Text = "Reporte: Orden de Compra"
        FrmRep.ShowDialog()
    End Sub

    ''' <summary>
    ''' Saves the whole header. It checks the required fields, refuses an order without lines and
    ''' asks for authorization. It then rewrites the Pedidos row by IdReg, marks the linked
    ''' requisitions and refreshes the search list.
    ''' </summary>
    Private Sub btnGrabar_Click(sender As Object, e As EventArgs) Handles btnGrabar.Click

        'Validar vacios
        For Each ctrl As Control In {Fecha, Estatus, Proveedor, Direccion, EnviarA, DireccionEnv, MetodoEnv, Moneda, SubTotal, Iva, Total, NoReq, NoSKU, ClienteSKU}
            ' The message names the field by its Tag, so each listed control needs a Tag; the
            ' first empty one gets focus and stops the save.
            If ctrl.Text Is Nothing Or IsDBNull(ctrl.Text) Or ctrl.Text = "" Then
                MsgBox("Atención! El campo " & ctrl.Tag & " es obligatorio.", MsgBoxStyle.Information, "Mensaje del sistema")
                ctrl.Focus()
                Exit Sub
            End If
        Next

        'verificar falta de capturas
        Dim LReg As Integer = DCount("Linea", "PedidosDet", "IdPedido=" & IdReg.Text)
        ' Lines are counted in the database by IdPedido, not from the grid, so a line typed into
        ' the detail boxes but never added does not count.
        If LReg = 0 Then
            MsgBox("Atención! Capture Partidas en esta Orden de Compra, imposible Guardar.", MsgBoxStyle.Information, "Mensaje del Sistema")
            Exit Sub
        End If

        ' Same cached authorization as btnNuevo: the dialog appears only while PassReg is False.
        If PassReg = False Then
            'Verificar contraseña de personal autorizado para hacer cambios, mandar traer el formulario de Acceso
            VarOpcion = "Orden de Compra"
            FrmAcceso.ShowDialog()
        Else
            VarClaveOK = True
        End If

        If VarClaveOK = True Then
            PassReg = True
            ' Every header column is rewritten from the form; Capturo becomes the current user, so
            ' the last person to save replaces whoever created the order.
            Dim SqlStr = "UPDATE Pedidos SET Capturo=@Capturo, NoPedido=@NoPedido, NoReq=@NoReq, Estatus=@Estatus, Fecha=@Fecha, FechaEnt=@FechaEnt, Proveedor=@Proveedor, Direccion=@Direccion, EnviarA=@EnviarA, DireccionEnv=@DireccionEnv, Atencion=@Atencion, MetodoEnv=@MetodoEnv, Obs=@Obs, PrcIva=@PrcIva, Moneda=@Moneda, Subtotal=@Subtotal, Iva=@Iva, Total=@Total, Notas=@Notas, NoSKU=@NoSKU, ClienteSKU=@ClienteSKU WHERE IDReg =@IDReg"
            Try
                Using Conexion As New SqlConnection(cstring)
                Dim SqlCmd As New SqlCommand(SqlStr, Conexion)
                Conexion.Open()
                SqlCmd.Parameters.AddWithValue("@Capturo", varUsuarioAcceso)
                SqlCmd.Parameters.AddWithValue("@NoPedido", NoPedido.Text)
                SqlCmd.Parameters.AddWithValue("@NoReq", NoReq.Text)
                SqlCmd.Parameters.AddWithValue("@Estatus", Estatus.Text)
                SqlCmd.Parameters.AddWithValue("@Fecha", Fecha.Value)
                SqlCmd.Parameters.AddWithValue("@FechaEnt", FechaEnt.Value)
                SqlCmd.Parameters.AddWithValue("@Proveedor", Proveedor.Text)
                SqlCmd.Parameters.AddWithValue("@Direccion", Direccion.Text)
                SqlCmd.Parameters.AddWithValue("@EnviarA", EnviarA.Text)
                SqlCmd.Parameters.AddWithValue("@DireccionEnv", DireccionEnv.Text)
                SqlCmd.Parameters.AddWithValue("@Atencion", Atencion.Text)
                SqlCmd.Parameters.AddWithValue("@MetodoEnv", MetodoEnv.Text)
                SqlCmd.Parameters.AddWithValue("@obs", Obs.Text)
                SqlCmd.Parameters.AddWithValue("@PrcIva", PrcIva.Text)
                SqlCmd.Parameters.AddWithValue("@Moneda", Moneda.Text)
                ' CDbl reads the currency text these boxes hold, e.g. $1,160.00 becomes 1160; text
                ' it cannot read throws while the parameters are built, so the Catch reports it
                ' before anything is written.
                SqlCmd.Parameters.AddWithValue("@Subtotal", CDbl(SubTotal.Text))
                SqlCmd.Parameters.AddWithValue("@Iva", CDbl(Iva.Text))
                SqlCmd.Parameters.AddWithValue("@Total", CDbl(Total.Text))
                SqlCmd.Parameters.AddWithValue("@Notas", Notas.Text)
                SqlCmd.Parameters.AddWithValue("@NoSKU", NoSKU.Text)
                SqlCmd.Parameters.AddWithValue("@ClienteSKU", ClienteSKU.Text)
                SqlCmd.Parameters.AddWithValue("@IDReg", IdReg.Text)
                SqlCmd.ExecuteNonQuery()
                Conexion.Close()
                End Using
                ' Cleared only after the update succeeded, so a failed save keeps close and
                ' btnNuevo blocked.
                save = False

                btnImprimir.Enabled = True
                btnMail.Enabled = True
                btnMailReq.Enabled = True
                ' Runs after the header is written and uses the on-screen status, number and date,
                ' so the requisitions receive the values just saved.
                MarcaRequisiciones()
                TwoColCombo(CboBusOC, "Pedidos", "NoPedido", "CONCAT(NoPedido, '-',Proveedor) AS DisplayText")
                MsgBox("Atención! Registro guardado exitosamente.", MsgBoxStyle.Information, "Mensaje del Sistema")
            Catch ex As Exception
                MsgBox(ex.ToString)
            End Try
        Else
            MsgBox("Contraseña incorrecta o usuario no autorizado", MsgBoxStyle.Information, "Mensaje del Sistema")
        End If
    End Sub


    ''' <summary>
    ''' Copies this order's status, number and date onto each requisition listed in NoReq and flags
    ''' it as ordered.
    ''' </summary>
    Public Sub MarcaRequisiciones()
        If NoReq.Text Is Nothing Then

        Else
            ' Spaces are removed before splitting, so '12, 15,x' becomes 12, 15 and x; each of the
            ' two numbers gets an UPDATE, while x fails TryParse and is skipped, as is an empty
            ' piece left by a trailing comma.
            Dim NoReqC() As String = NoReq.Text.Trim.Replace(" ", "").Split(",")
            For Each s In NoReqC
                Dim miN As Integer
                If Not s = "" AndAlso Integer.TryParse(s, miN) Then
                    ' Each requisition gets its own statement with no shared transaction; text
                    ' values have their single quotes doubled, and the date goes in through its
                    ' default string conversion.
                    QryInsUpDel("UPDATE Req SET EstatusOC ='" & Estatus.Text.Replace("'", "''") & "', NoOc='" & NoPedido.Text.Replace("'", "''") & "', Ordenada=1, FechaOC='" & Fecha.Value & "' WHERE NoReq=" & miN & "")
                End If
            Next
        End If

    End Sub

    ''' <summary>
    ''' Left click fills in today's date and shows it; right click blanks the display again, while
    ''' Value keeps its last date.
    ''' </summary>
    Private Sub FechaEnt_MouseDown(sender As Object, e As MouseEventArgs) Handles FechaEnt.MouseDown
        Select Case e.Button
            Case MouseButtons.Left
                FechaEnt.Format = DateTimePickerFormat.Short
                FechaEnt.Value = Date.Today
            Case MouseButtons.Right
                FechaEnt.Format = DateTimePickerFormat.Custom
                FechaEnt.CustomFormat = " "
        End Select
    End Sub

    ''' <summary>
    ''' Reloads the grid with the PedidosDet lines whose IdPedido equals IdReg, ordered by Linea,
    ''' then applies column visibility, formats and widths. Line adds, deletes and renumbering all
    ''' go through this reload, so after each of them the grid shows the stored rows.
    ''' </summary>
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
            ' Mono would keep an old position past the end of a shorter list.
            BindingSource1.Position = 0
            BindingSource1.DataSource = dataset.Tables(0).DefaultView
            DGVArticulos.DataSource = BindingSource1
            ' Columns are hidden by position, so this depends on the PedidosDet column order: 0 to
            ' 2 and 10 to 14 are hidden, leaving 3 to 9 for Linea through Importe, which
            ' FormatoFilas titles by the same positions.
            DGVArticulos.Columns(0).Visible = False
            DGVArticulos.Columns(1).Visible = False
            DGVArticulos.Columns(2).Visible = False
            DGVArticulos.Columns(10).Visible = False
            DGVArticulos.Columns(11).Visible = False
            DGVArticulos.Columns(12).Visible = False
            DGVArticulos.Columns(13).Visible = False
            DGVArticulos.Columns(14).Visible = False
            ' The named columns use C2 for money and F2 for quantity, e.g. 2.5 shows as 2.50 and a
            ' price of 12.5 as $12.50 in the current culture.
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
            ' Any failure, such as the table having fewer columns than the indexes used above,
            ' ends in this message box.
            MsgBox(ex.ToString(), MsgBoxStyle.Information)
        Finally
            conn.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Sets widths by column name but headers by positions 3 to 9, so both lists describe the same
    ''' seven columns only while the table keeps its column order.
    ''' </summary>
    Public Sub FormatoFilas()
        DGVArticulos.Columns("Linea").Width = 50
        DGVArticulos.Columns("Codigo").Width = 75
        DGVArticulos.Columns("Descripcion").Width = 360
        DGVArticulos.Columns("Udm").Width = 75
        DGVArticulos.Columns("Cantidad").Width = 55
        DGVArticulos.Columns("Precio").Width = 75
        DGVArticulos.Columns("Importe").Width = 75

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

    ''' <summary>
    ''' Deletes the loaded order and all its lines, but only while it is ABIERTA and only after
    ''' authorization and a Yes answer. It then logs the deletion and resets the form to its empty,
    ''' locked state.
    ''' </summary>
    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        ' The log text is built before anything is cleared, because LimpiarCampos empties the
        ' fields it quotes.
        Dim BitData As String = "No. de Reg.: " & IdReg.Text & " No. OC: " & NoPedido.Text & " Fecha eliminación: " & Date.Today.ToString("dd/MM/yyyy") & " Proveedor: " & Proveedor.Text

        If (NoPedido.Text Is Nothing Or IsDBNull(NoPedido.Text) Or NoPedido.Text = "") Then
            MsgBox("Atención! Cargue un registro para continuar.", MsgBoxStyle.Information, "Mensaje del Sistema")
            Exit Sub
        Else
            ' Any other status, ENVIADO MAIL included, gets the not-allowed message.
            If Estatus.Text = "ABIERTA" Then
                'NO Permisos de eliminación
                If PassReg = False Then
                    VarOpcion = "Orden de Compra"
                    FrmAcceso.ShowDialog()
                Else
                    VarClaveOK = True
                End If

                If VarClaveOK = True Then
                    PassReg = True
                    Dim result As Integer = MsgBox("Atención! Esta seguro de elimiar esta Orden de Compra?", MsgBoxStyle.YesNo, "Mensaje del Sistema")
                    If result = MsgBoxResult.Yes Then
                        Try
                            Dim DeleteOC As String = "DELETE FROM Pedidos WHERE NoPedido=@NoPedido"
                            Dim DeleteDetOC As String = "DELETE FROM PedidosDet WHERE NoPedido=@NoPedido"
                            Using conn As New SqlConnection(cstring)
                                conn.Open()
                                ' Lines go first and the header second, on one connection without
                                ' a transaction; if the second statement fails, the lines are
                                ' already gone and the Catch reports it.
                                Using cmd2 As New SqlCommand(DeleteDetOC, conn)
                                    cmd2.Parameters.AddWithValue("NoPedido", NoPedido.Text)
                                    cmd2.ExecuteNonQuery()
                                End Using
                                Using cmd As New SqlCommand(DeleteOC, conn)
                                    cmd.Parameters.AddWithValue("NoPedido", NoPedido.Text)
                                    cmd.ExecuteNonQuery()
                                End Using
                            End Using
                            ' The log entry is written only after both deletes succeeded.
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
                            ' The search list is rebuilt so the deleted order no longer appears in
                            ' it.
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

    ''' <summary>
    ''' Builds the supplier address text from the Proveedores row whose RazonSoc equals the selected
    ''' supplier, with one lookup per column, then moves focus on to EnviarA.
    ''' </summary>
    Public Sub ArmaDireccion()
        Dim CalleP As String = DLookup("Calle", "Proveedores", "RazonSoc='" & Proveedor.Text.Replace("'", "''") & "'")
        Dim NumeroP As String = DLookup("Numero", "Proveedores", "RazonSoc='" & Proveedor.Text.Replace("'", "''") & "'")
        Dim ColoniaP As String = DLookup("Colonia", "Proveedores", "RazonSoc='" & Proveedor.Text.Replace("'", "''") & "'")
        Dim EstadoP As String = DLookup("Estado", "Proveedores", "RazonSoc='" & Proveedor.Text.Replace("'", "''") & "'")
        Dim CodPosP As String = DLookup("CodPos", "Proveedores", "RazonSoc='" & Proveedor.Text.Replace("'", "''") & "'")
        Dim MunicP As String = DLookup("Estado", "Proveedores", "RazonSoc='" & Proveedor.Text.Replace("'", "''") & "'")
        Dim TelP As String = DLookup("TelUno", "Proveedores", "RazonSoc='" & Proveedor.Text.Replace("'", "''") & "'")

        ' Three lines result: street, number and colony; state and postal code; phone. E.g. street
        ' S, number 10, colony K, state E and code 12345 give 'S 10 COL. K' and 'E,  CP 12345',
        ' followed by the phone.
        Direccion.Text = CalleP & " " & NumeroP & " COL. " & ColoniaP & vbCrLf & EstadoP & ",  CP " & CodPosP & vbCrLf & TelP
        EnviarA.Focus()
    End Sub

    Private Sub EnviarA_Validated(sender As Object, e As EventArgs) Handles EnviarA.Validated

    End Sub

    Private Sub EnviarA_KeyDown(sender As Object, e As KeyEventArgs) Handles EnviarA.KeyDown

    End Sub

    ''' <summary>
    ''' Builds the shipping address from the Compradores row matching EnviarA, as company, street,
    ''' city with postal code, and phone. btnImprimir and btnMail search this text for their layout
    ''' marker, so the stored buyer data decides the report layout.
    ''' </summary>
    Public Sub ArmaDireccionEnvio()
        Dim Empresa As String = DLookup("Empresa", "Compradores", "Comprador='" & EnviarA.Text.Replace("'", "''") & "'")
        Dim CalleP As String = DLookup("Direccion", "Compradores", "Comprador='" & EnviarA.Text.Replace("'", "''") & "'")
        Dim Ciudad As String = DLookup("Ciudad", "Compradores", "Comprador='" & EnviarA.Text.Replace("'", "''") & "'")
        Dim CP As String = DLookup("Cp", "Compradores", "Comprador='" & EnviarA.Text.Replace("'", "''") & "'")
        Dim TelP As String = DLookup("Telefono", "Compradores", "Comprador='" & EnviarA.Text.Replace("'", "''") & "'")

        DireccionEnv.Text = Empresa & vbCrLf & CalleP & vbCrLf & Ciudad & ", " & CP & vbCrLf & TelP

    End Sub

    ''' <summary>
    ''' The lookup runs when focus leaves Codigo and also on Enter.
    ''' </summary>
    Private Sub Codigo_Validated(sender As Object, e As EventArgs) Handles Codigo.Validated
        CargaRegistro()
    End Sub

    Private Sub Codigo_KeyDown(sender As Object, e As KeyEventArgs) Handles Codigo.KeyDown
        If e.KeyCode = Keys.Enter Then
            CargaRegistro()
        End If
    End Sub

    ''' <summary>
    ''' Fills a new detail line from the Articulos row with the typed code: next line number,
    ''' description, unit, catalog price and the amount for quantity 1. The cursor then goes to
    ''' Cantidad, ready to be overwritten. It needs an order number, and an empty code does nothing.
    ''' </summary>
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
                ' Kept in PrecioEncontrado so btnAddReg can tell whether the user changed the
                ' catalog price.
                PrecioEncontrado = DLookup("PrecioC", "Articulos", "Codigo='" & Codigo.Text.Replace("'", "''") & "'")
                Precio.Text = PrecioEncontrado.ToString("c2")
                ' The two texts are multiplied as numbers, Precio's currency text included: $12.50
                ' times 1 gives $12.50.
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

    ''' <summary>
    ''' Same fill as CargaRegistro, keyed by the description instead of the code. Here the order
    ''' check comes first, so with no order number the message appears even when Descripcion is
    ''' empty.
    ''' </summary>
    Public Sub CargaRegistroDesc()
        If (NoPedido.Text Is Nothing Or IsDBNull(NoPedido.Text) Or NoPedido.Text = "") Then
            MsgBox("Atención!, No Existe NO. DE ORDEN DE COMPRA, imposible continuar", MsgBoxStyle.Critical, "Mensaje del Sistema")

        Else
            If (Descripcion.Text Is Nothing Or IsDBNull(Descripcion.Text) Or Descripcion.Text = "") Then
                'No hace nada
            Else
                Linea.Text = DMaxCriterio("Linea", "PedidosDet", "IdPedido='" & IdReg.Text.Replace("'", "''") & "'") + 1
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

    ''' <summary>
    ''' Keystroke filtering for the quantity is left to NumConFrac; Precio uses the same call.
    ''' </summary>
    Private Sub Cantidad_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Cantidad.KeyPress
        NumConFrac(sender, e)
    End Sub

    ''' <summary>
    ''' Recomputes the amount and steps focus to Precio, the next field of the line.
    ''' </summary>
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

    ''' <summary>
    ''' After the price, focus moves to btnAddReg so the line can be added next.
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
    ''' On leaving, the price is reparsed with plain number rules and shown as currency, e.g. 1234.5
    ''' becomes $1,234.50; text that does not parse becomes $0.00. Leave fires before Validated, so
    ''' CalcularImporte then sees currency text.
    ''' </summary>
    Private Sub Precio_Leave(sender As Object, e As EventArgs) Handles Precio.Leave
        Dim result As Decimal
        If Decimal.TryParse(Precio.Text, result) Then
            ' El texto se pudo convertir a decimal, muestra el resultado formateado
            Precio.Text = result.ToString("C2")
        Else
            Precio.Text = Decimal.Zero.ToString("C2")
        End If
    End Sub

    ''' <summary>
    ''' On entering, currency text is turned back into a plain two-decimal number, e.g. $1,234.50
    ''' becomes 1,234.50, so the user edits digits only; text that does not parse is left as typed.
    ''' </summary>
    Private Sub Precio_Enter(sender As Object, e As EventArgs) Handles Precio.Enter
        Dim result As Decimal
        If Decimal.TryParse(Precio.Text, NumberStyles.Currency, Nothing, result) Then
            ' El texto se pudo convertir a decimal, muestra el resultado formateado
            Precio.Text = result.ToString("N2")
        End If
    End Sub

    ''' <summary>
    ''' The amount is quantity times price in Decimal, with the price read by currency rules so both
    ''' $12.50 and 12.50 work; a box that cannot be read counts as 0. E.g. 2.5 and $12.00 give
    ''' $30.00.
    ''' </summary>
    Private Sub CalcularImporte()
        Dim valCantidad As Decimal = 0
        Dim valPrecio As Decimal = 0

        Decimal.TryParse(Me.Cantidad.Text, valCantidad)
        Decimal.TryParse(Me.Precio.Text, NumberStyles.Currency, Nothing, valPrecio)

        ' Convierte los valores en texto a números decimales y calcula el importe
        Dim valImporte As Decimal = valCantidad * valPrecio

        ' Muestra el resultado formateado en el campo Importe
        Importe.Text = valImporte.ToString("C2")
    End Sub

    Private Sub DGVArticulos_CellContentDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGVArticulos.CellContentDoubleClick

    End Sub

    ''' <summary>
    ''' Deletes the line shown in the detail boxes after confirmation, then renumbers the remaining
    ''' lines from 1 and recomputes the totals.
    ''' </summary>
    Private Sub btnDelReg_Click(sender As Object, e As EventArgs) Handles btnDelReg.Click
        If (Linea.Text Is Nothing Or IsDBNull(Linea.Text) Or Linea.Text = "") Then
            MsgBox("Atención! Cargue una partida para eliminar.", MsgBoxStyle.Information, "Mensaje del Sistema")
            Exit Sub
        Else
            ' Advertencia de eliminación de registro
            Dim result As Integer = MsgBox("Seguro(a) de eliminar la partida actual?", MsgBoxStyle.YesNo, "Mensaje del Sistema")
            If result = MsgBoxResult.Yes Then
                ' The line is matched by the NoPedido and Linea shown on screen; with no line
                ' number in Linea the handler stops before asking.
                Dim consulta As String = "DELETE FROM PedidosDet WHERE NoPedido=@NoPedido AND Linea=@Linea"
                Try
                    Using conn As New SqlConnection(cstring)
                    Dim cmd As New SqlCommand(consulta, conn)
                    conn.Open()
                    cmd.Parameters.AddWithValue("@NoPedido", NoPedido.Text)
                    cmd.Parameters.AddWithValue("@Linea", Linea.Text)
                    cmd.ExecuteNonQuery()
                    conn.Close()
                    End Using
                    MsgBox("Atención! Partida eliminada exitosamente.", MsgBoxStyle.Information, "Mensaje del Sistema")
                    'Reenumera y actualiza -  UPDATE
                    CargarDGVDatos()
                    ReEnumeraLineas()
                    CargarDGVDatos()
                    LimpiarDet()
                    ' PerformClick reuses btnSubTotal, which recomputes the subtotal and also
                    ' resets tax to zero.
                    btnSubTotal.PerformClick()
                    ' Clearing the shared flag makes the next btnAddReg insert a new line rather
                    ' than update one.
                    GlobalVariables.EditRegOCP = False
                Catch ex As Exception
                    MsgBox(ex.ToString())
                End Try
            End If
        End If
    End Sub


    ''' <summary>
    ''' Writes Linea = 1, 2, 3 and so on in the grid's row order, identifying each row by its Id
    ''' column; this relies on CargarDGVDatos having loaded the grid in Linea order.
    ''' </summary>
    Public Sub ReEnumeraLineas()
        Dim NUMERO_INICIAL As Integer = 0
        Dim NoReg As String = IdReg.Text
        Dim NoLinea As String = ""
        For Each Reng As DataGridViewRow In DGVArticulos.Rows
            NUMERO_INICIAL += 1 ' incrementa en 1 
            NoLinea = Reng.Cells("Id").Value
            ActualizaLineadetalle(NUMERO_INICIAL, NoReg, NoLinea)
        Next
    End Sub

    ''' <summary>
    ''' Updates one line, matched by both IdPedido and Id; each call opens its own connection, and a
    ''' failure is shown while the loop in ReEnumeraLineas goes on with the next row.
    ''' </summary>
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

    ''' <summary>
    ''' Empties the seven detail-entry boxes and leaves the header and the grid untouched.
    ''' </summary>
    Public Sub LimpiarDet()
        Dim CampoArr() As Object
        CampoArr = New Object() {Linea, Codigo, Descripcion, Udm, Cantidad, Precio, Importe}
        For Each ctl As Control In CampoArr
            ctl.Text = ""
        Next
    End Sub

    ''' <summary>
    ''' Recomputes the subtotal from the grid, sets tax to zero and makes the total equal to the
    ''' subtotal; unlike btnIva0, it leaves PrcIva unchanged.
    ''' </summary>
    Private Sub btnSubTotal_Click(sender As Object, e As EventArgs) Handles btnSubTotal.Click
        TotalizaPedido()
        Iva.Text = 0
        Total.Text = SubTotal.Text
    End Sub

    Private Sub btnIva0_Click(sender As Object, e As EventArgs) Handles btnIva0.Click
        TotalizaPedido()
        PrcIva.Text = 0
        Iva.Text = "0.00"
        Total.Text = SubTotal.Text
    End Sub

    ''' <summary>
    ''' TotalizaPedido runs first so the rate applies to the current grid sum; the currency text in
    ''' SubTotal converts back to Double on assignment.
    ''' </summary>
    Private Sub BtnIva8_Click(sender As Object, e As EventArgs) Handles BtnIva8.Click
        TotalizaPedido()
        PrcIva.Text = 0.08
        Dim SubTot, CalIva, CalTot As Double
        SubTot = SubTotal.Text
        ' E.g. a subtotal of $1,000.00 gives tax $80.00 and total $1,080.00.
        CalIva = SubTot * 0.08
        CalTot = SubTot + CalIva
        Iva.Text = CalIva.ToString("c2")
        Total.Text = CalTot.ToString("c2")
    End Sub

    Private Sub btnIva16_Click(sender As Object, e As EventArgs) Handles btnIva16.Click
        TotalizaPedido()
        PrcIva.Text = 0.16
        Dim SubTot, CalIva, CalTot As Double
        SubTot = SubTotal.Text
        ' E.g. a subtotal of $1,000.00 gives tax $160.00 and total $1,160.00; PrcIva shows 0.16,
        ' which btnGrabar stores.
        CalIva = SubTot * 0.16
        CalTot = SubTot + CalIva
        Iva.Text = CalIva.ToString("c2")
        Total.Text = CalTot.ToString("c2")
    End Sub

    ''' <summary>
    ''' Adds up the stored Importe of each grid row into SubTotal as currency text, without
    ''' recomputing quantity times price; e.g. rows of 30 and 12.5 give $42.50.
    ''' </summary>
    Public Sub TotalizaPedido()
        Dim Importes As Double = 0

        For Each Registro As DataGridViewRow In DGVArticulos.Rows
            Importes += Val(Registro.Cells("Importe").Value)
        Next

        SubTotal.Text = Importes.ToString("C2")
    End Sub

    ''' <summary>
    ''' Stores the detail line. It inserts the line, or updates the one with the same IdPedido and
    ''' Linea when EditRegOCP is set, then reloads the grid. A changed price is then written back to
    ''' the Articulos catalog.
    ''' </summary>
    Private Sub btnAddReg_Click(sender As Object, e As EventArgs) Handles btnAddReg.Click
        ' Verificamos que los campos obligatorios no estén vacíos.
        Dim I_Obli() As Object
        I_Obli = New Object() {Codigo, Descripcion, Udm, Cantidad, Precio, Importe}
        For Each ctrl As Windows.Forms.Control In I_Obli
            If (ctrl.Text Is Nothing Or IsDBNull(ctrl.Text) Or ctrl.Text = "") Then
                MsgBox("Atención! El campo " & ctrl.Tag & " es obligatorio.", MsgBoxStyle.Information, "Mensaje del Sistema")
                Exit Sub
            End If
        Next
        'Fin de campos obligatorios

        Dim consulta As String = ""

        ' EditRegOCP is a shared flag; it is reset after a successful save so the next line is an
        ' insert.
        If EditRegOCP = False Then
            consulta = "INSERT INTO PedidosDet (IdPedido, NoPedido, Linea, Codigo, Descripcion, Udm, Cantidad, Precio, Importe, PorRecibir) VALUES (@IdPedido, @NoPedido, @Linea, @Codigo, @Descripcion, @Udm, @Cantidad, @Precio, @Importe, @PorRecibir)"
        ElseIf EditRegOCP = True Then
            ' The update key is IdPedido plus Linea, so Linea must hold the number of the line
            ' being edited.
            consulta = "UPDATE PedidosDet SET IdPedido=@IdPedido, NoPedido=@NoPedido, Linea=@Linea, Codigo=@Codigo, Descripcion=@Descripcion, Udm=@Udm, Cantidad=@Cantidad, Precio=@Precio, Importe=@Importe, PorRecibir=@PorRecibir WHERE IdPedido =@IdPedido AND Linea=@Linea"
        End If

        Try
            Using conn As New SqlConnection(cstring)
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
            ' PorRecibir starts out equal to the ordered quantity.
            cmd.Parameters.AddWithValue("@PorRecibir", CDbl(Cantidad.Text))
            cmd.ExecuteNonQuery()
            conn.Close()
            End Using
            CargarDGVDatos()
            GlobalVariables.EditRegOCP = False
            btnSubTotal.PerformClick()
            MsgBox("Atención! Partida agregada exitosamente.", MsgBoxStyle.Information, "Mensaje del Sistema")
        Catch ex As Exception
            MsgBox(ex.ToString())
        End Try

        ' This check runs after the Try, whether or not the line was stored, and compares the
        ' price with the one read by the last code or description lookup.
        If PrecioEncontrado <> CDbl(Precio.Text) Then
            Dim UdmC As String = DLookup("UdmC", "Articulos", "Codigo='" & Codigo.Text.Replace("'", "''") & "'")
            Dim UdmV As String = DLookup("UdmV", "Articulos", "Codigo='" & Codigo.Text.Replace("'", "''") & "'")
            Dim PiezasUni As Double = DLookupNum("PiezasUni", "Articulos", "Codigo='" & Codigo.Text.Replace("'", "''") & "'")

            ' When the purchase and sale units are the same, both catalog prices become the
            ' entered price.
            If UdmC = UdmV Then
                QryInsUpDel("update Articulos set PrecioV=" & CDbl(Precio.Text) & " where Codigo='" & Codigo.Text.Replace("'", "''") & "'")
                QryInsUpDel("update Articulos set PrecioC=" & CDbl(Precio.Text) & " where Codigo='" & Codigo.Text.Replace("'", "''") & "'")
            Else
                ' Otherwise the purchase price stays per purchase unit and the sale price is per
                ' piece: an entered 120 with PiezasUni 12 gives PrecioV 10 and PrecioC 120. CInt
                ' first rounds PiezasUni to a whole number.
                Dim PrecioUnit As Double = CDbl(Precio.Text) / CInt(PiezasUni)
                QryInsUpDel("update Articulos set PrecioV=" & PrecioUnit & " where Codigo='" & Codigo.Text.Replace("'", "''") & "'")
                QryInsUpDel("update Articulos set PrecioC=" & CDbl(Precio.Text) & " where Codigo='" & Codigo.Text.Replace("'", "''") & "'")
            End If
        End If

        ' The detail boxes are cleared only after the catalog update, which still reads Codigo and
        ' Precio from them.
        LimpiarDet()
        btnSubTotal.PerformClick()
    End Sub

    ''' <summary>
    ''' The shared frmCompradores instance is given its table, loaded, told which combo to refresh
    ''' and titled before it is shown modally.
    ''' </summary>
    Private Sub btnCompradores_Click(sender As Object, e As EventArgs) Handles btnCompradores.Click
        frmCompradores.tblname("Compradores")
        frmCompradores.CargarDGV1()
        frmCompradores.cboSet(EnviarA)
        frmCompradores.setTitulo("Catálogo de Compradores")
        frmCompradores.ShowDialog()
    End Sub

    ''' <summary>
    ''' Fills a combo from two columns aliased c1 and c2; both DisplayMember and ValueMember point
    ''' at c2, so c1 is fetched but not bound.
    ''' </summary>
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
        cb.ValueMember = "c2"
        ' SelectedIndex -1 leaves nothing chosen, since binding a data source would otherwise
        ' select the first row.
        cb.SelectedIndex = -1
        cb.DroppedDown = drop
    End Sub

    Private Sub btnCatMetodo_Click(sender As Object, e As EventArgs) Handles btnCatMetodo.Click
        AbrirCatalogoUniversal("CatMetodoEnv", "Método de Envío", "Orden de Compra", MetodoEnv, "Concepto")
    End Sub
    ''' <summary>
    ''' Prepares the shared FrmCatUniversalResponsive instance in a fixed order: table before
    ''' loading, then target combo, title and field to fill. It then shows the form modally, with
    ''' VarNombreForm naming the calling screen.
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

    ''' <summary>
    ''' Creates the order PDF through a hidden report form, then fills the mail form with the
    ''' supplier's addresses, subject, attachment path and body and shows it. The order is marked
    ''' ENVIADO MAIL when the mail form reports success.
    ''' </summary>
    Private Sub btnMail_Click(sender As Object, e As EventArgs) Handles btnMail.Click
        'Se debe garantizar que ya existe un numero de Pedido, es decir que la Orden de Compra ya debe estar grabada y no solo abierta
        If NoPedido.Text Is Nothing Or IsDBNull(NoPedido.Text) = True Or NoPedido.Text = "" Then
            MsgBox("Atención! No existe Orden de Compra cargada para enviar. Por favor carge una para continuar.", MsgBoxStyle.Information, "Mensaje del Sistema")
            Exit Sub
        End If

        ''AQUI DETERMINAMOS EL FORMATO QUE USAREMOS PARA ENVIAR LA ORDEN
        If DireccionEnv.Text.ToUpper.Contains("FENLEVEX - MEXICO") = True Then
            ' Same layout choice as btnImprimir; with no marker in the shipping address the
            ' handler ends before any PDF is built.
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
        ' Show followed by Hide makes the report form load without staying on screen, so CreaPDFOC
        ' runs on a loaded form; Close releases it afterwards.
        _FrmReporte2.Show()
        _FrmReporte2.Hide()
        _FrmReporte2.CreaPDFOC()
        _FrmReporte2.Close()

        'Esta parte corresponde al proceso de envio de correo electrónico.
        'Extraemos el correo electrónico del proveedor
        Dim CorreoProv1 As String = DLookup("email1", "proveedores", "razonsoc = '" & Proveedor.Text.Replace("'", "''") & "'")
        Dim CorreoProv2 As String = DLookup("email2", "proveedores", "razonsoc = '" & Proveedor.Text.Replace("'", "''") & "'")
        BuzonCompleto = ""
        ' The recipients are the supplier's email1 and email2; when both are filled they are
        ' joined by a comma.
        If CorreoProv1 <> "" Then
            BuzonCompleto = CorreoProv1
        End If
        If CorreoProv2 <> "" Then
            BuzonCompleto = CorreoProv1 & ", " & CorreoProv2
        End If

        ' The mail form is shown and hidden once so it is loaded before its boxes are cleared and
        ' filled; ShowDialog below then displays it with these values.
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
        ' After the dialog closes, the shared VarEmailEstatus tells whether a message was sent.
        frmMail.ShowDialog()
        'Realmente se enviada un mail?
        If VarEmailEstatus = True Then 'El mail se envió satisfactoriamente
            ' The status change is written to Pedidos by order number and mirrored in the status
            ' box without reloading the order.
            QryInsUpDel("UPDATE Pedidos SET Estatus ='ENVIADO MAIL' WHERE NoPedido=" & CStr(CInt(Me.NoPedido.Text)) & "")
            Me.Estatus.Text = "ENVIADO MAIL" 'Esto es un mock up para ver reflejado instantaneamente el cambio de estatus
        End If
    End Sub

    ''' <summary>
    ''' Double-clicking the label steps the status through ABIERTA, ENVIADO MAIL, RECEPCIONADA,
    ''' RECEPCIONADA PARCIAL, CANCELADA and back to ABIERTA; any other text is left as it is.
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
            Estatus.Text = "CANCELADA"
        ElseIf Estatus.Text = "CANCELADA" Then
            Estatus.Text = "ABIERTA"
        End If
        ' The new status is written to Pedidos only when the order number parses as an integer;
        ' otherwise the change stays on screen only.
        Dim numPedido As Integer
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

    ''' <summary>
    ''' Enter loads the order whose number starts the text, e.g. 125-PROVEEDOR X loads 125; if the
    ''' first hyphen-separated piece is not a number, CInt throws.
    ''' </summary>
    Private Sub CboBusOC_KeyDown(sender As Object, e As KeyEventArgs) Handles CboBusOC.KeyDown
        If e.KeyCode = Keys.Enter Then 'Buscamos por Numero de OC
            Dim tempo As String
            tempo = CInt(CboBusOC.Text.Split("-")(0))
            CargaForm(tempo)
        End If
    End Sub
    ''' <summary>
    ''' Same parsing for a pick from the list; SelectionChangeCommitted fires only on a user choice,
    ''' not when the list is refilled.
    ''' </summary>
    Private Sub CboBusOC_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles CboBusOC.SelectionChangeCommitted
        Dim tempo As String
        tempo = CInt(CboBusOC.Text.Split("-")(0))
        CargaForm(tempo)
    End Sub
    ''' <summary>
    ''' Loads an order by its number after the authorization check, sets IdReg from the row found,
    ''' reloads the grid and enables or locks the controls by status. Only the first row read is
    ''' used.
    ''' </summary>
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
                ' When no row has that number, nothing on the form changes and no message appears.
                If reader.HasRows Then 'Si la tabla trajo registros entonces
                    reader.Read() 'llenamos las variables para el grid (Esto se tiene que hacer variable por variable de la forma reader("columna")).
                    ' IdReg is taken from the row, so CargarDGVDatos, btnGrabar and btnAddReg work
                    ' with the identity of the order found.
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
                        Me.btnGrabar.Enabled = True
                        Me.btnAddReg.Enabled = True
                        Me.btnDelReg.Enabled = True
                        Me.Codigo.Enabled = True
                        Me.btnCancelar.Enabled = True
                        Me.btnImprimir.Enabled = True
                        Me.btnReqs.Enabled = True
                        Me.btnMailReq.Enabled = True
                        ' Unlike ActualizarForm, this path also sets btnMail together with the
                        ' other buttons.
                        Me.btnMail.Enabled = True
                        BloquearOC(False)
                    ElseIf Me.Estatus.Text = "RECEPCIONADA" Or Me.Estatus.Text = "RECEPCIONADA PARCIAL" Or Me.Estatus.Text = "CANCELADA" Then
                        'Si ya se recepcionó la Orden de compra Bloqueamos todo
                        Me.btnGrabar.Enabled = False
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
                reader.Close()
                comd.Dispose()
                connection.Close()

            Catch ex As Exception
                ' A NULL in any column read above makes its assignment throw and ends the load
                ' here.
                MsgBox(ex.ToString, MsgBoxStyle.Critical)
            Finally
                connection.Dispose()
            End Try
        Else
            'Se negó el acceso de inicio a la aplicación, finalizamos
            MsgBox("Contraseña incorrecta o usuario no autorizado", vbInformation + vbOKOnly, "Mensaje del Sistema")

        End If
    End Sub

    ''' <summary>
    ''' Opens the authorized requisitions list for the current supplier and order. If a requisition
    ''' number comes back in NoReq, its SKU, client, totals, currency and tax rate are copied into
    ''' the header and PrecioCIva is recomputed on the lines.
    ''' </summary>
    Private Sub btnReqs_Click(sender As Object, e As EventArgs) Handles btnReqs.Click
        'Al desplegar este formulario, debemos tener al menos un proveedor capturado
        If Proveedor.Text Is Nothing Or IsDBNull(Proveedor.Text) = True Or Proveedor.Text = "" Then
            MsgBox("Atención! Primero seleccione un Proveedor",
                    vbInformation + vbOKOnly,
                   "Mensaje del sistema")
            Me.Proveedor.Focus()
            Exit Sub
        End If
        ' These globals carry the supplier, the order number and the order identity to
        ' FrmReqsAutorizadas; the order must already have a number, since CInt of empty text
        ' throws.
        VarNombreProv = Me.Proveedor.Text
        NoOCP = CInt(Me.NoPedido.Text)
        VarID = CInt(Me.IdReg.Text)

        FrmReqsAutorizadas.ShowDialog()
        ' Closing the list without picking one leaves no requisition to read.
        If NoReq.Text = "" Then Exit Sub
        'Lo de abajo es para mejora la experiencia del usuario
        Me.NoSKU.Text = DLookup("NoSKU", "Req", "NoReq=" & CDbl(NoReq.Text) & "")

        ' Each lookup treats NoReq as one number, converted with CDbl before being concatenated.
        Me.ClienteSKU.Text = DLookup("Cliente", "Req", "NoReq=" & CDbl(NoReq.Text) & "")

        'Acutializamos los totales si es que el NoReq sigue siendo válido y con precio lleno. Si no, pues los borramos.
        'Importe Total

        Dim VarSubTotal As Double = DLookupNum("SubTotal", "Req", "NoReq=" & CDbl(NoReq.Text) & "")
        ' The totals from the requisition replace the ones computed from the grid.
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
    ''' Sets PrecioCIva on every stored line of this order to its Importe plus the tax rate, rounded
    ''' to two decimals by SQL Server: Importe 100 with PrcIva 0.16 gives 116.00. An empty or
    ''' unreadable rate counts as 0, so PrecioCIva then equals Importe.
    ''' </summary>
    Sub ActualizaPrecioCIva()
        Dim connectionString As String = GlobalVariables.cstring
        Dim valorIva As Decimal = 0
        Dim numPedido As Integer = Convert.ToInt32(Me.NoPedido.Text)

        If Not String.IsNullOrWhiteSpace(PrcIva.Text) Then
            Decimal.TryParse(PrcIva.Text, valorIva)
        End If

        Using conexion As New SqlClient.SqlConnection(connectionString)
            conexion.Open()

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

    ''' <summary>
    ''' Builds one recipient list from the Email column of the order's lines and opens the internal
    ''' notice form addressed to it, naming the requisitions in NoReq and the order number.
    ''' </summary>
    Private Sub btnMailReq_Click(sender As Object, e As EventArgs) Handles btnMailReq.Click

        'Primero verificamos que existaal menos una requisición cargada
        Dim BuzonesMail As String = "SN"
        ' 'SN' marks that no address has been collected yet; the first non-empty cell replaces it
        ' and later ones are appended after a comma.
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
        ' A cell may itself hold several comma-separated addresses, so the joined text is split
        ' again, trimmed, stripped of empty pieces and freed of repeats: cells 'A, B' and 'A' give
        ' 'A, B'. Distinct compares case-sensitively.
        BuzonesMailLimpio = BuzonesMail.Split(",")

        'Convertimos a List(Of String) y aplicamos Linq-to objects
        Dim listaNoRepetida As List(Of String) = BuzonesMailLimpio _
            .Select(Function(x) x.Trim()) _
            .Where(Function(x) x <> "") _
            .Distinct() _
            .ToList()

        'Armamos el string final
        Dim BuzonesFinal As String = String.Join(", ", listaNoRepetida)

        BuzonCompleto = BuzonesFinal

        'Esta es la mejora para enviar varios correso a distintas Requisiciones.
        'La forma de hacerlo es entre cada correo de destino debe haber una coma.
        'Ejemplo a@correo.com, b@correo.com, c@correo.com, etc etc

        '*******************************************************************************************************************************************
        'Esta parte corresponde al proceso de envio de correo electrónico.
        'Extraemos el correo electrónico de todos los solicitantes
        '*******************************************************************************************************************************************
        FrmMailAviso.Show()
        ' Shown and hidden once so the form is loaded before its boxes are filled; ShowDialog at
        ' the end displays it.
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

        FrmMailAviso.ShowDialog()
    End Sub

    ''' <summary>
    ''' Fires only when the user picks a supplier, so loading an order by setting Proveedor.Text
    ''' keeps the stored address.
    ''' </summary>
    Private Sub Proveedor_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles Proveedor.SelectionChangeCommitted
        ArmaDireccion()
    End Sub

    ''' <summary>
    ''' Likewise for EnviarA: only a user choice rebuilds DireccionEnv.
    ''' </summary>
    Private Sub EnviarA_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles EnviarA.SelectionChangeCommitted
        ArmaDireccionEnvio()
    End Sub

    ''' <summary>
    ''' Opens the history form modelessly, so this screen stays usable behind it.
    ''' </summary>
    Private Sub btnHistorial_Click(sender As Object, e As EventArgs) Handles btnHistorial.Click
        FrmPedidosHisto.Show()
    End Sub
End Class
