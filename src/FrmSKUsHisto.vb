' Shows the SKU history from the SKUMaster table in a grid and opens the selected record for
' editing. A date range and a text search narrow what is loaded. On load, CargarDGV fetches the
' newest 50 records with no filter. After that, the search key handler, the date pickers and
' btnVerTodos write a WHERE clause into the shared varCriterioConsulta and call LlenaDatos, which
' queries again and rebinds the grid. Both loaders bind through BindingSource1 and then call
' FormatoFilas, which styles columns by position, so the two SELECT lists must keep the same
' column order.
Imports System.Data.SqlClient
Imports System.Runtime.InteropServices

Public Class FrmSKUsHisto

    ''' <summary>
    ''' These two Win32 imports are used together to hand a left-button drag to Windows, so the
    ''' window moves with the mouse.
    ''' </summary>
    <DllImport("user32.Dll", EntryPoint:="ReleaseCapture")>
    Private Shared Sub ReleaseCapture()
    End Sub

    <DllImport("user32.Dll", EntryPoint:="SendMessage")>
    Private Shared Sub SendMessage(ByVal hWnd As IntPtr, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As Integer)
    End Sub

    Private Sub PanelBarraTitulo_MouseMove(sender As Object, e As MouseEventArgs) Handles PanelBarraTitulo.MouseMove
        If e.Button <> MouseButtons.Left Then Exit Sub
        ReleaseCapture()
        ' 0x112 is WM_SYSCOMMAND and 0xF012 asks Windows to start a move as if the caption were
        ' dragged, so the form follows the mouse until the button is released. Capture is released
        ' first so the panel stops holding the mouse messages.
        SendMessage(Me.Handle, &H112&, &HF012&, 0)
    End Sub

    ''' <summary>
    ''' Same drag behaviour as the title panel, so pressing over the label text also moves the
    ''' window.
    ''' </summary>
    Private Sub lblEmpresa_MouseMove(sender As Object, e As MouseEventArgs) Handles lblEmpresa.MouseMove
        If e.Button <> MouseButtons.Left Then Exit Sub
        ReleaseCapture()
        SendMessage(Me.Handle, &H112&, &HF012&, 0)
    End Sub

    Private Sub btnCerrar_Click(sender As Object, e As EventArgs) Handles btnCerrar.Click
        Me.Close()
        CerrarFormulario()

    End Sub

    Private Sub btnMinimizar_Click(sender As Object, e As EventArgs) Handles btnMinimizar.Click
        Me.WindowState = FormWindowState.Minimized
    End Sub

    Private Sub FrmSKUsHisto_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The first load counts as a date-only load; only the text search sets this to 1.
        varReporteConsulta = 0

        ' Both pickers start on today, but CargarDGV below does not read them, so the first grid
        ' shows the latest 50 records of any date.
        dtpDesde.Text = Date.Today
        dtpHasta.Text = Date.Today

        CargarDGV()
        LlenaBusqueda()

    End Sub

    Sub CargarDGV()

        Dim strSQL As String
        ' TOP 50 with ORDER BY NoReg DESC returns the 50 highest registration numbers. This column
        ' order must match FormatoFilas, which addresses columns by index.
        strSQL = "SELECT TOP 50 Id, NoReg, Fecha, FechaEnt, Cliente, Responsable, Requisitor, Proyecto, NoCotizacion, NoOrdenC, NoSKU, EstatusSKU, TipoSKU, PrcIns, PrcMaq, MonedaSKU, Aplicacion, Presupuesto, Utilizado, Disponible, NoFactura, FechaFac from SKUMaster ORDER BY NoReg DESC"

        Dim conn As New SqlConnection(cstring)
        Dim sCmd As SqlCommand
        Dim sDat As SqlDataAdapter
        Dim sDt As DataSet

        Try

            conn.Open()

            sCmd = New SqlCommand()
            sCmd.CommandText = strSQL
            sCmd.CommandType = CommandType.Text
            sCmd.Connection = conn

            sDat = New SqlDataAdapter(sCmd)
            sDt = New DataSet
            sDat.Fill(sDt)

            ' Each load binds the view of a new DataSet, and BindingNavigator1 and the grid are
            ' pointed at BindingSource1 again every time.
            ' Mono would keep an old position past the end of a shorter list.
            BindingSource1.Position = 0
            BindingSource1.DataSource = sDt.Tables(0).DefaultView

            BindingNavigator1.BindingSource = BindingSource1

            DGVDatos.DataSource = BindingSource1
            ' Id stays in the data because AbrirFormDatos reads it by name, but it is hidden from
            ' the user.
            DGVDatos.Columns(0).Visible = False

            FormatoFilas()

            conn.Close()
            sCmd = Nothing

        Catch ex As Exception
            ' On failure the binding lines are skipped, so the grid keeps its previous data and
            ' the full exception text is shown.
            MsgBox(ex.ToString, MsgBoxStyle.Information)
        Finally
            ' Close above returns the connection after a successful load; Dispose here also covers
            ' the path where an exception was thrown.
            conn.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Maps indexes 1 to 21 onto NoReg through FechaFac, in the SELECT order both loaders use.
    ''' Adding or reordering a selected column shifts every header after it. Index 0 (Id) is not
    ''' touched here.
    ''' </summary>
    Sub FormatoFilas()

        With DGVDatos

            .Columns(1).HeaderText = "No. Reg."
            .Columns(1).Width = 75

            .Columns(2).HeaderText = "Fecha"
            .Columns(2).Width = 80

            .Columns(3).HeaderText = "Fecha Ent."
            .Columns(3).Width = 80

            .Columns(4).HeaderText = "Cliente"
            .Columns(4).Width = 280

            .Columns(5).HeaderText = "Responsable"
            .Columns(5).Width = 200

            .Columns(6).HeaderText = "Requisitor"
            .Columns(6).Width = 200

            .Columns(7).HeaderText = "Proyecto"
            .Columns(7).Width = 350

            .Columns(8).HeaderText = "No. Cot."
            .Columns(8).Width = 80

            .Columns(9).HeaderText = "No. OC"
            .Columns(9).Width = 80

            .Columns(10).HeaderText = "No. SKU"
            .Columns(10).Width = 90
            .Columns(10).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

            .Columns(11).HeaderText = "Estatus SKU"
            .Columns(11).Width = 95
            .Columns(11).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

            .Columns(12).HeaderText = "Tipo SKU"
            .Columns(12).Width = 100
            .Columns(12).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

            .Columns(13).HeaderText = "% Ins."
            .Columns(13).Width = 50
            .Columns(13).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

            .Columns(14).HeaderText = "% Maq."
            .Columns(14).Width = 60
            .Columns(14).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

            .Columns(15).HeaderText = "Móneda SKU"
            .Columns(15).Width = 100
            .Columns(15).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

            .Columns(16).HeaderText = "Aplicación"
            .Columns(16).Width = 85
            .Columns(16).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

            .Columns(17).HeaderText = "Presupuesto"
            .Columns(17).Width = 90
            ' C2 shows currency with two decimals in the current culture; in an en-US culture,
            ' 1234.5 is shown as $1,234.50.
            .Columns(17).DefaultCellStyle.Format = "C2"
            .Columns(17).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

            .Columns(18).HeaderText = "Utilizado"
            .Columns(18).Width = 90
            .Columns(18).DefaultCellStyle.Format = "C2"
            .Columns(18).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

            .Columns(19).HeaderText = "Disponible"
            .Columns(19).Width = 90
            .Columns(19).DefaultCellStyle.Format = "C2"
            .Columns(19).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

            .Columns(20).HeaderText = "No. Factura"
            .Columns(20).Width = 100

            .Columns(21).HeaderText = "Fecha Fact."
            .Columns(21).Width = 90

        End With

    End Sub

    ''' <summary>
    ''' Builds the list of search fields in memory. Codigo is the ValueMember, but the key handler
    ''' compares the combo's displayed text, so the Descripcion strings are what must match its
    ''' branches.
    ''' </summary>
    Sub LlenaBusqueda()

        Dim Dtempresa As New DataTable("Tabla")
        Dtempresa.Columns.Add("Codigo")
        Dtempresa.Columns.Add("Descripcion")

        Dim dRow As DataRow
        dRow = Dtempresa.NewRow()

        dRow("Codigo") = "Cliente"
        dRow("Descripcion") = "Cliente"
        Dtempresa.Rows.Add(dRow)

        dRow = Dtempresa.NewRow()
        dRow("Codigo") = "Responsable"
        dRow("Descripcion") = "Responsable"
        Dtempresa.Rows.Add(dRow)

        dRow = Dtempresa.NewRow()
        dRow("Codigo") = "Requisitor"
        dRow("Descripcion") = "Requisitor"
        Dtempresa.Rows.Add(dRow)

        dRow = Dtempresa.NewRow()
        dRow("Codigo") = "NoCot"
        dRow("Descripcion") = "No. Cotización"
        Dtempresa.Rows.Add(dRow)

        dRow = Dtempresa.NewRow()
        dRow("Codigo") = "NoOrden"
        dRow("Descripcion") = "No. Orden C."
        Dtempresa.Rows.Add(dRow)

        dRow = Dtempresa.NewRow()
        dRow("Codigo") = "NoSku"
        dRow("Descripcion") = "No. SKU"
        Dtempresa.Rows.Add(dRow)

        dRow = Dtempresa.NewRow()
        dRow("Codigo") = "EstatusSKU"
        dRow("Descripcion") = "Estatus SKU"
        Dtempresa.Rows.Add(dRow)

        dRow = Dtempresa.NewRow()
        dRow("Codigo") = "Tipo"
        dRow("Descripcion") = "Tipo SKU"
        Dtempresa.Rows.Add(dRow)

        dRow = Dtempresa.NewRow()
        dRow("Codigo") = "Moneda"
        dRow("Descripcion") = "Móneda SKU"
        Dtempresa.Rows.Add(dRow)

        dRow = Dtempresa.NewRow()
        dRow("Codigo") = "Aplicacion"
        dRow("Descripcion") = "Aplicación"
        Dtempresa.Rows.Add(dRow)

        bsCriterio.ComboBox.DataSource = Dtempresa
        bsCriterio.ComboBox.ValueMember = "Codigo"
        bsCriterio.ComboBox.DisplayMember = "Descripcion"

    End Sub

    ''' <summary>
    ''' Runs the text search only on Enter. The chosen field decides which column gets a LIKE
    ''' '%text%' match. Every branch also limits Fecha to the picker range, inclusive at both ends.
    ''' </summary>
    Private Sub bsFiltro_KeyDown(sender As Object, e As KeyEventArgs) Handles bsFiltro.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then
                ' Doubling single quotes keeps the typed text inside the SQL literal; typing it's
                ' gives Cliente Like '%it''s%'.
                Dim filtro As String = bsFiltro.Text.Replace("'", "''")
                ' The comparison uses the display text, so "No. Orden C." selects NoOrdenC. If the
                ' text matches no branch, varCriterioConsulta keeps its previous value and
                ' LlenaDatos runs that earlier query again.
                If bsCriterio.ComboBox.Text = "No. Orden C." Then
                    varCriterioConsulta = " NoOrdenC Like '%" & filtro & "%'" _
                                           & " AND Fecha" _
                                           & " BETWEEN '" & dtpDesde.Value.ToString("yyyy-MM-dd") & "' AND '" _
                                           & dtpHasta.Value.ToString("yyyy-MM-dd") & "'"
                ElseIf bsCriterio.ComboBox.Text = "Cliente" Then
                    varCriterioConsulta = " Cliente Like '%" & filtro & "%'" _
                                           & " AND Fecha" _
                                           & " BETWEEN '" & dtpDesde.Value.ToString("yyyy-MM-dd") & "' AND '" _
                                           & dtpHasta.Value.ToString("yyyy-MM-dd") & "'"
                ElseIf bsCriterio.ComboBox.Text = "Responsable" Then
                    varCriterioConsulta = " Responsable Like '%" & filtro & "%'" _
                                           & " AND Fecha" _
                                           & " BETWEEN '" & dtpDesde.Value.ToString("yyyy-MM-dd") & "' AND '" _
                                           & dtpHasta.Value.ToString("yyyy-MM-dd") & "'"
                ElseIf bsCriterio.ComboBox.Text = "Requisitor" Then
                    varCriterioConsulta = " Requisitor like '%" & filtro & "%'" _
                                           & " AND Fecha" _
                                           & " BETWEEN '" & dtpDesde.Value.ToString("yyyy-MM-dd") & "' AND '" _
                                           & dtpHasta.Value.ToString("yyyy-MM-dd") & "'"
                ElseIf bsCriterio.ComboBox.Text = "No. Cotización" Then
                    varCriterioConsulta = " NoCotizacion like '%" & filtro & "%'" _
                                          & " AND Fecha" _
                                          & " BETWEEN '" & dtpDesde.Value.ToString("yyyy-MM-dd") & "' AND '" _
                                          & dtpHasta.Value.ToString("yyyy-MM-dd") & "'"
                ElseIf bsCriterio.ComboBox.Text = "No. SKU" Then
                    varCriterioConsulta = " NoSKU Like '%" & filtro & "%'" _
                                           & " AND Fecha" _
                                           & " BETWEEN '" & dtpDesde.Value.ToString("yyyy-MM-dd") & "' AND '" _
                                           & dtpHasta.Value.ToString("yyyy-MM-dd") & "'"
                ElseIf bsCriterio.ComboBox.Text = "Estatus SKU" Then
                    varCriterioConsulta = " EstatusSKU Like '%" & filtro & "%'" _
                                           & " AND Fecha" _
                                           & " BETWEEN '" & dtpDesde.Value.ToString("yyyy-MM-dd") & "' AND '" _
                                           & dtpHasta.Value.ToString("yyyy-MM-dd") & "'"
                ElseIf bsCriterio.ComboBox.Text = "Tipo SKU" Then
                    varCriterioConsulta = " TipoSKU Like '%" & filtro & "%'" _
                                           & " AND Fecha" _
                                           & " BETWEEN '" & dtpDesde.Value.ToString("yyyy-MM-dd") & "' AND '" _
                                           & dtpHasta.Value.ToString("yyyy-MM-dd") & "'"
                ElseIf bsCriterio.ComboBox.Text = "Móneda SKU" Then
                    ' The accented "Móneda SKU" must match the Descripcion in LlenaBusqueda
                    ' exactly; the two must change together.
                    varCriterioConsulta = " MonedaSKU like '%" & filtro & "%'" _
                                           & " AND Fecha" _
                                           & " BETWEEN '" & dtpDesde.Value.ToString("yyyy-MM-dd") & "' AND '" _
                                           & dtpHasta.Value.ToString("yyyy-MM-dd") & "'"
                ElseIf bsCriterio.ComboBox.Text = "Aplicación" Then
                    varCriterioConsulta = " Aplicacion like '%" & filtro & "%'" _
                                           & " AND Fecha" _
                                           & " BETWEEN '" & dtpDesde.Value.ToString("yyyy-MM-dd") & "' AND '" _
                                           & dtpHasta.Value.ToString("yyyy-MM-dd") & "'"
                End If

                ' LlenaDatos catches and shows its own errors, so the flag is set to 1 even when
                ' the query fails. Any other exception in this handler is caught without a
                ' message.
                LlenaDatos()
                varReporteConsulta = 1
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Reloads the grid using whatever WHERE text is in varCriterioConsulta, so callers must set it
    ''' first. The text goes straight after WHERE, and if it is empty the statement fails and the
    ''' error box appears. Binding and formatting follow the same steps as CargarDGV.
    ''' </summary>
    Public Sub LlenaDatos()
        Dim strQuery As String, Cmd As SqlCommand, Adp As SqlDataAdapter, Ds As DataSet

        ' Same column list and order as CargarDGV, so FormatoFilas indexes still line up with the
        ' columns.
        strQuery = "SELECT TOP 50 Id, NoReg, Fecha, FechaEnt, Cliente, Responsable, Requisitor, Proyecto, NoCotizacion, NoOrdenC, NoSKU, EstatusSKU, TipoSKU, PrcIns, PrcMaq, MonedaSKU, Aplicacion, Presupuesto, Utilizado, Disponible, NoFactura, FechaFac from SKUMaster" _
                  & " where " & varCriterioConsulta & "ORDER BY NoReg desc"

        Dim conn As New SqlConnection(cstring)
        Try
            conn.Open()

            Cmd = New SqlCommand
            Cmd.CommandText = strQuery
            Cmd.CommandType = CommandType.Text
            Cmd.Connection = conn

            Adp = New SqlDataAdapter(Cmd)
            Ds = New DataSet
            Adp.Fill(Ds)

            ' Mono would keep an old position past the end of a shorter list.
            BindingSource1.Position = 0
            BindingSource1.DataSource = Ds.Tables(0).DefaultView

            BindingNavigator1.BindingSource = BindingSource1

            DGVDatos.DataSource = BindingSource1
            DGVDatos.Columns(0).Visible = False

            FormatoFilas()

            conn.Close()
            Cmd = Nothing

        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Information)
        Finally
            conn.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Changing the end date drops the text search and reloads by date alone, so the grid always
    ''' reflects the current range. The flag goes back to 0.
    ''' </summary>
    Private Sub dtpHasta_ValueChanged(sender As Object, e As EventArgs) Handles dtpHasta.ValueChanged
        bsFiltro.Text = ""

        varCriterioConsulta = "Fecha" _
                               & " BETWEEN '" & dtpDesde.Value.ToString("yyyy-MM-dd") & "' AND '" _
                               & dtpHasta.Value.ToString("yyyy-MM-dd") & "'"

        LlenaDatos()
        varReporteConsulta = 0
    End Sub

    ''' <summary>
    ''' Same steps as the end-date handler, so a change to either end of the range reloads the grid.
    ''' </summary>
    Private Sub dtpDesde_ValueChanged(sender As Object, e As EventArgs) Handles dtpDesde.ValueChanged
        bsFiltro.Text = ""

        varCriterioConsulta = "Fecha" _
                               & " BETWEEN '" & dtpDesde.Value.ToString("yyyy-MM-dd") & "' AND '" _
                               & dtpHasta.Value.ToString("yyyy-MM-dd") & "'"

        LlenaDatos()
        varReporteConsulta = 0
    End Sub

    ''' <summary>
    ''' This clears only the text search. The result is still limited to the picker range and to the
    ''' 50 highest NoReg values.
    ''' </summary>
    Private Sub btnVerTodos_Click(sender As Object, e As EventArgs) Handles btnVerTodos.Click
        bsFiltro.Text = ""

        varCriterioConsulta = "Fecha" _
                           & " BETWEEN '" & dtpDesde.Value.ToString("yyyy-MM-dd") & "' AND '" _
                           & dtpHasta.Value.ToString("yyyy-MM-dd") & "'"

        LlenaDatos()
        varReporteConsulta = 0
    End Sub

    Private Sub btnPrint_Click(sender As Object, e As EventArgs) Handles btnPrint.Click
        ' The report type is set before frmRepUniHMan is created and shown. ShowDialog then blocks
        ' this form until the report window closes.
        varTipoReporte = "SKU-LIST"

        Dim frm As New frmRepUniHMan()
        frm.lblEncabezado.Text = "Reporte: Historial de SKU's"
        frm.Text = "Reporte: Historial de SKU's"

        frm.ShowDialog()

    End Sub

    ''' <summary>
    ''' Double-clicking a cell and the Editar button share one path into AbrirFormDatos.
    ''' </summary>
    Private Sub DGVDatos_CellContentDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGVDatos.CellContentDoubleClick
        AbrirFormDatos()
    End Sub

    Private Sub btnEditar_Click(sender As Object, e As EventArgs) Handles btnEditar.Click
        AbrirFormDatos()
    End Sub

    ''' <summary>
    ''' Remembers a successful access check for the lifetime of this form instance, so the password
    ''' prompt appears only the first time a record is opened.
    ''' </summary>
    Dim PassReg As Boolean

    Sub AbrirFormDatos()
        ' An empty grid, or one with no current row, has nothing to open.
        If DGVDatos.CurrentRow Is Nothing Then Exit Sub
        ' While FrmSKUs reports an unsaved record, opening another one is refused.
        If FrmSKUs.save = True Then
            MsgBox("Atención! Hay un Registro de SKU en proceso, Guarda o Cancela para continuar.", MsgBoxStyle.Information)

            Exit Sub
        Else

            ' The first time, FrmAcceso is shown and its outcome is read from VarClaveOK.
            ' Afterwards VarClaveOK is forced to True so the prompt is skipped.
            If PassReg = False Then
                VarOpcion = "Gestión de SKUs"
                FrmAcceso.ShowDialog()
            Else
                VarClaveOK = True
            End If

            If VarClaveOK = True Then
                PassReg = True

                ' If FrmSKUs is already open, it is closed and shown again. SKUFromHist and
                ' NoRegSKU are set before Show in both branches, so the form is shown anew with
                ' the selected record's values.
                If CheckForm(FrmSKUs) = True Then
                    FrmSKUs.Close()
                    SKUFromHist = True
                    ' The record key comes from the hidden Id column, not from the visible NoReg.
                    NoRegSKU = CInt(DGVDatos.CurrentRow.Cells("Id").Value)
                    FrmSKUs.Show()
                    FrmMain.BtnSKUs.BackColor = Color.Goldenrod
                    Exit Sub
                Else
                    SKUFromHist = True
                    NoRegSKU = CInt(DGVDatos.CurrentRow.Cells("Id").Value)
                    FrmSKUs.Show()
                    FrmMain.BtnSKUs.BackColor = Color.Goldenrod
                    Exit Sub
                End If
            Else
                MsgBox("Contraseña incorrecta o usuario no autorizado.", MsgBoxStyle.Information, "Mensaje del Sistema")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Colours the whole row from its EstatusSKU value, ignoring case: cerrado gives a red row and
    ''' abierto a green one, both with white text. Other values leave the row style unchanged. A
    ''' DBNull status becomes an empty string and matches neither case.
    ''' </summary>
    Private Sub DGVDatos_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles DGVDatos.CellFormatting
        If DGVDatos.Columns(e.ColumnIndex).Name = "EstatusSKU" Then
            Dim dgv = CType(sender, DataGridView)
            Dim Estatus As String = dgv.Rows(e.RowIndex).Cells("EstatusSKU").Value.ToString().ToUpper()
            Select Case Estatus
                Case "CERRADO"
                    dgv.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.Red
                    dgv.Rows(e.RowIndex).DefaultCellStyle.ForeColor = Color.White
                Case "ABIERTO"
                    dgv.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.Green
                    dgv.Rows(e.RowIndex).DefaultCellStyle.ForeColor = Color.White
            End Select
        End If
    End Sub

End Class
