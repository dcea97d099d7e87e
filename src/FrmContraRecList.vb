' Lists payable documents from the CxPag table in a grid and lets the user narrow the list by date
' range, by a chosen field or by week. From the list, the user can open the selected record for
' editing or open one of two report previews. The three loaders share one pattern: each runs a
' SELECT, binds the result through BindingSource1 to the grid and navigator, hides IdReg and calls
' FormatoFilas. CargarDGV applies no filter, while LlenaDatos and LlenaDatosSemanas append the
' shared varCriterioConsulta as their WHERE clause, so every handler sets that string before
' calling them. The title bar and the company label both act as drag handles for moving the
' window.
Imports System.Runtime.InteropServices
Imports System.Data.SqlClient

Public Class FrmContraRecList

    'Variable Global
    Dim PassReg As Boolean

    'Propiedades para mover formulario
    <DllImport("user32.Dll", EntryPoint:="ReleaseCapture")>
    Private Shared Sub ReleaseCapture()
    End Sub
    <DllImport("user32.Dll", EntryPoint:="SendMessage")>
    Private Shared Sub SendMessage(ByVal hWnd As IntPtr, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As Integer)
    End Sub
    ''' <summary>
    ''' A left-button drag releases mouse capture and sends the message to the form's own handle so
    ''' that Windows moves the window with the pointer; moves with other buttons are ignored.
    ''' </summary>
    Private Sub PanelBarraTitulo_MouseMove(sender As Object, e As MouseEventArgs) Handles PanelBarraTitulo.MouseMove
        If e.Button <> MouseButtons.Left Then Exit Sub
        ReleaseCapture()
        SendMessage(Handle, &H112&, &HF012, 0)
    End Sub
    ''' <summary>
    ''' Gives the label the same drag behaviour as the title bar, so grabbing it also moves the
    ''' form.
    ''' </summary>
    Private Sub lblEmpresa_MouseMove(sender As Object, e As MouseEventArgs) Handles lblEmpresa.MouseMove
        If e.Button <> MouseButtons.Left Then Exit Sub
        ReleaseCapture()
        SendMessage(Handle, &H112&, &HF012, 0)
    End Sub
    Private Sub btnCerrar_Click(sender As Object, e As EventArgs) Handles btnCerrar.Click
        Me.Close()
        CerrarFormulario()
    End Sub
    Private Sub btnMinimizar_Click(sender As Object, e As EventArgs) Handles btnMinimizar.Click
        Me.WindowState = FormWindowState.Minimized
    End Sub

    Private Sub FrmContraRecList_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Starts in the unfiltered state; the search handler later sets this flag to 1 and the
        ' date handlers set it back to 0.
        varReporteConsulta = 0

        dtpDesde.Text = Date.Today
        dtpHasta.Text = Date.Today

        ' The week combo displays the id followed by its range, and
        ' Semana_SelectionChangeCommitted reads the week number back from that displayed text.
        TwoColCombo(Semana, "Semanas", "IdSemana", "CONCAT(IdSemana, ' ', Desde, ' ', Hasta) AS DisplayText")

        ' Runs after the dates are set, so the grid ends showing the unfiltered top-50 list before
        ' the criterion combo is filled.
        CargarDGV()
        LlenaBusqueda()

    End Sub

    ''' <summary>
    ''' Initial list of the 50 rows with the highest NoDoc, regardless of date; its column order
    ''' must match the indexes used in FormatoFilas.
    ''' </summary>
    Public Sub CargarDGV()
        Dim strSql As String
        strSql = "SELECT TOP 50 IdReg, NoDoc, Fecha, FechaProg, Semana, Tipo, Proveedor, Estatus, Facturas, SKUs," &
                "TotalDoc, TotalIns, TotalMaq, Moneda from CxPag  ORDER BY NoDoc DESC"

        Dim conn = New SqlConnection(cstring)
        Dim ds As DataSet
        Dim da As SqlDataAdapter
        Dim cmd As SqlCommand
        Try

            conn.Open()

            cmd = New SqlCommand
            cmd.CommandText = strSql
            cmd.CommandType = CommandType.Text
            cmd.Connection = conn

            da = New SqlDataAdapter(cmd)
            ds = New DataSet()

            da.Fill(ds)
            ' Mono would keep an old position past the end of a shorter list.
            BindingSource1.Position = 0
            BindingSource1.DataSource = ds.Tables(0).DefaultView
            BindingNavigator1.BindingSource = BindingSource1
            DGVDatos.DataSource = BindingSource1
            ' IdReg stays in the bound data but is hidden, because AbrirFormDatos reads it from
            ' the current row.
            DGVDatos.Columns(0).Visible = False

            FormatoFilas()
            conn.Close()

            cmd = Nothing
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            ' Runs on success or error, so the connection is released even when Fill throws; in
            ' that case the binding is left unchanged and the grid keeps its previous rows.
            conn.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Indexes 1 to 13 map by position to NoDoc through Moneda in the SELECT lists, so reordering
    ''' the query columns shifts these headers. C2 shows the totals as currency with two decimals in
    ''' the current culture.
    ''' </summary>
    Public Sub FormatoFilas()
        With DGVDatos
            .Columns(1).HeaderText = "No. Doc."
            .Columns(1).Width = 90
            .Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

            .Columns(2).HeaderText = "Fecha"
            .Columns(2).Width = 80

            .Columns(3).HeaderText = "Fecha Prog."
            .Columns(3).Width = 90

            .Columns(4).HeaderText = "Sem."
            .Columns(4).Width = 50
            .Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

            .Columns(5).HeaderText = "Tipo Doc."
            .Columns(5).Width = 105
            .Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

            .Columns(6).HeaderText = "Proveedor"
            .Columns(6).Width = 300

            .Columns(7).HeaderText = "Estatus"
            .Columns(7).Width = 120
            .Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

            .Columns(8).HeaderText = "Facturas"
            .Columns(8).Width = 210

            .Columns(9).HeaderText = "SKUs"
            .Columns(9).Width = 210

            .Columns(10).HeaderText = "Total Doc."
            .Columns(10).DefaultCellStyle.Format = "C2"
            .Columns(10).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns(10).Width = 100

            .Columns(11).HeaderText = "Total INS."
            .Columns(11).DefaultCellStyle.Format = "C2"
            .Columns(11).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns(11).Width = 95

            .Columns(12).HeaderText = "Total MAQ."
            .Columns(12).DefaultCellStyle.Format = "C2"
            .Columns(12).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns(12).Width = 95

            .Columns(13).HeaderText = "Móneda"
            .Columns(13).Width = 105
        End With
    End Sub
    ''' <summary>
    ''' Codigo holds a column name and Descripcion its caption, but bsFiltro_KeyDown compares the
    ''' displayed caption, so renaming a Descripcion needs the same change there.
    ''' </summary>
    Public Sub LlenaBusqueda()
        Dim dt As New DataTable("Tabla")
        dt.Columns.Add("Codigo")
        dt.Columns.Add("Descripcion")

        Dim dr As DataRow
        dr = dt.NewRow
        dr("Codigo") = "NoDoc"
        dr("Descripcion") = "No. Doc."
        dt.Rows.Add(dr)

        dr = dt.NewRow
        dr("Codigo") = "Semana"
        dr("Descripcion") = "Semana"
        dt.Rows.Add(dr)

        dr = dt.NewRow
        dr("Codigo") = "Tipo"
        dr("Descripcion") = "Tipo Doc."
        dt.Rows.Add(dr)

        dr = dt.NewRow
        dr("Codigo") = "Proveedor"
        dr("Descripcion") = "Proveedor"
        dt.Rows.Add(dr)

        dr = dt.NewRow
        dr("Codigo") = "Estatus"
        dr("Descripcion") = "Estatus"
        dt.Rows.Add(dr)

        dr = dt.NewRow
        dr("Codigo") = "NoSKU"
        dr("Descripcion") = "No. SKU"
        dt.Rows.Add(dr)

        dr = dt.NewRow
        dr("Codigo") = "NoFactura"
        dr("Descripcion") = "No. Factura"
        dt.Rows.Add(dr)

        dr = dt.NewRow
        dr("Codigo") = "Moneda"
        dr("Descripcion") = "Móneda"
        dt.Rows.Add(dr)

        bsCriterio.ComboBox.DataSource = dt
        bsCriterio.ComboBox.ValueMember = "Codigo"
        bsCriterio.ComboBox.DisplayMember = "Descripcion"
    End Sub

    ''' <summary>
    ''' On Enter, builds varCriterioConsulta from the chosen caption and the typed text, always
    ''' adding the picker date range, then reloads. For numeric fields, Val reads only leading
    ''' digits: 15abc gives NoDoc = 15, and text with no digits gives 0.
    ''' </summary>
    Private Sub bsFiltro_KeyDown(sender As Object, e As KeyEventArgs) Handles bsFiltro.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then
                ' Doubling single quotes keeps the typed text inside the LIKE literal; for
                ' example, A'B becomes A''B.
                Dim filtroTexto As String = bsFiltro.Text.Replace("'", "''")
                If bsCriterio.ComboBox.Text = "No. Doc." Then
                    varCriterioConsulta = " NoDoc = " & CLng(Val(bsFiltro.Text)) & " AND Fecha BETWEEN '" & dtpDesde.Value.ToString("yyyy-MM-dd") & "' AND '" & dtpHasta.Value.ToString("yyyy-MM-dd") & "'"
                ElseIf bsCriterio.ComboBox.Text = "Semana" Then
                    varCriterioConsulta = " Semana = " & CLng(Val(bsFiltro.Text)) & " AND Fecha BETWEEN '" & dtpDesde.Value.ToString("yyyy-MM-dd") & "' AND '" & dtpHasta.Value.ToString("yyyy-MM-dd") & "'"
                ElseIf bsCriterio.ComboBox.Text = "Móneda" Then
                    varCriterioConsulta = " Moneda Like '%" & filtroTexto & "%' AND Fecha BETWEEN '" & dtpDesde.Value.ToString("yyyy-MM-dd") & "' AND '" & dtpHasta.Value.ToString("yyyy-MM-dd") & "'"
                ElseIf bsCriterio.ComboBox.Text = "Tipo Doc." Then
                    varCriterioConsulta = " Tipo Like '%" & filtroTexto & "%' AND Fecha BETWEEN '" & dtpDesde.Value.ToString("yyyy-MM-dd") & "' AND '" & dtpHasta.Value.ToString("yyyy-MM-dd") & "'"
                ElseIf bsCriterio.ComboBox.Text = "Proveedor" Then
                    varCriterioConsulta = " Proveedor like '%" & filtroTexto & "%' AND Fecha BETWEEN '" & dtpDesde.Value.ToString("yyyy-MM-dd") & "' AND '" & dtpHasta.Value.ToString("yyyy-MM-dd") & "'"
                ElseIf bsCriterio.ComboBox.Text = "No. Factura" Then
                    varCriterioConsulta = " Facturas like '%" & filtroTexto & "%' AND Fecha BETWEEN '" & dtpDesde.Value.ToString("yyyy-MM-dd") & "' AND '" & dtpHasta.Value.ToString("yyyy-MM-dd") & "'"
                ElseIf bsCriterio.ComboBox.Text = "No. SKU" Then
                    varCriterioConsulta = " SKUs like '%" & filtroTexto & "%' AND Fecha BETWEEN '" & dtpDesde.Value.ToString("yyyy-MM-dd") & "' AND '" & dtpHasta.Value.ToString("yyyy-MM-dd") & "'"
                ElseIf bsCriterio.ComboBox.Text = "Estatus" Then
                    varCriterioConsulta = " Estatus like '%" & filtroTexto & "%' AND Fecha BETWEEN '" & dtpDesde.Value.ToString("yyyy-MM-dd") & "' AND '" & dtpHasta.Value.ToString("yyyy-MM-dd") & "'"
                End If
                ' If the caption matches none of the branches, the previous criterion is reused.
                ' The flag is set to 1 only after the load, marking that the current list came
                ' from a field search.
                LlenaDatos()
                varReporteConsulta = 1
            End If
        Catch ex As Exception
            MsgBox(ex.ToString)

        End Try
    End Sub
    'LLENADO GRID
    Public Sub LlenaDatos()
        ' Runs whatever WHERE clause is held in varCriterioConsulta and has no TOP limit, so every
        ' matching row is loaded. Each criterion built in this form ends in a closing quote, which
        ' separates it from ORDER BY.
        Dim strSql As String
        strSql = "SELECT IdReg, NoDoc, Fecha, FechaProg, Semana, Tipo, Proveedor, Estatus, Facturas, SKUs," &
                 "TotalDoc, TotalIns, TotalMaq, Moneda from CxPag where " & varCriterioConsulta & "ORDER BY NoDoc desc"

        Dim conn = New SqlConnection(cstring)
        Dim ds As DataSet
        Dim da As SqlDataAdapter
        Dim cmd As SqlCommand
        Try

            conn.Open()

            cmd = New SqlCommand
            cmd.CommandText = strSql
            cmd.CommandType = CommandType.Text
            cmd.Connection = conn

            da = New SqlDataAdapter(cmd)
            ds = New DataSet()

            da.Fill(ds)
            ' Mono would keep an old position past the end of a shorter list.
            BindingSource1.Position = 0
            BindingSource1.DataSource = ds.Tables(0).DefaultView
            BindingNavigator1.BindingSource = BindingSource1
            DGVDatos.DataSource = BindingSource1
            DGVDatos.Columns(0).Visible = False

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
    ''' Changing the end date clears the text filter and reloads by date range only, resetting the
    ''' flag to 0.
    ''' </summary>
    Private Sub dtpHasta_ValueChanged(sender As Object, e As EventArgs) Handles dtpHasta.ValueChanged
        bsFiltro.Text = ""
        varCriterioConsulta = "Fecha BETWEEN '" & dtpDesde.Value.ToString("yyyy-MM-dd") & "' AND '" & dtpHasta.Value.ToString("yyyy-MM-dd") & "'"
        LlenaDatos()
        varReporteConsulta = 0
    End Sub

    ''' <summary>
    ''' Same behaviour as for the end date: the text filter is cleared and the date range alone is
    ''' applied.
    ''' </summary>
    Private Sub dtpDesde_ValueChanged(sender As Object, e As EventArgs) Handles dtpDesde.ValueChanged
        bsFiltro.Text = ""
        varCriterioConsulta = "Fecha BETWEEN '" & dtpDesde.Value.ToString("yyyy-MM-dd") & "' AND '" & dtpHasta.Value.ToString("yyyy-MM-dd") & "'"
        LlenaDatos()
        varReporteConsulta = 0
    End Sub

    ''' <summary>
    ''' Shows every row in the picked range rather than the whole table, unlike the top-50 list from
    ''' CargarDGV.
    ''' </summary>
    Private Sub btnVerTodos_Click(sender As Object, e As EventArgs) Handles btnVerTodos.Click
        bsFiltro.Text = ""
        varCriterioConsulta = "Fecha BETWEEN '" & dtpDesde.Value.ToString("yyyy-MM-dd") & "' AND '" & dtpHasta.Value.ToString("yyyy-MM-dd") & "'"
        LlenaDatos()
        varReporteConsulta = 0
    End Sub

    ''' <summary>
    ''' varTipoReporte is set before the preview form is created and shown modally.
    ''' </summary>
    Private Sub btnPrint_Click(sender As Object, e As EventArgs) Handles btnPrint.Click
        varTipoReporte = "CONTRAREC-LIST"
        Dim FormPreview As New FrmRepUniHCxP
        FormPreview.lblEncabezado.Text = "Reporte: Documentos por Pagar"
        FormPreview.Text = "Reporte: Documentos por Pagar"
        FormPreview.ShowDialog()
    End Sub

    ''' <summary>
    ''' Double-clicking a cell and pressing the edit button share the same path.
    ''' </summary>
    Private Sub DGVDatos_CellContentDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGVDatos.CellContentDoubleClick
        AbrirFormDatos()
    End Sub

    Private Sub btnEditar_Click(sender As Object, e As EventArgs) Handles btnEditar.Click
        AbrirFormDatos()
    End Sub
    
    ''' <summary>
    ''' Does nothing without a current row. Opening is blocked while FrmContraRec.save is True;
    ''' otherwise the access check runs, and if it passes, FrmContraRec is shown with the selected
    ''' record.
    ''' </summary>
    Sub AbrirFormDatos()
        If DGVDatos.CurrentRow Is Nothing Then Exit Sub
        'SE ENVIA EL NUMERO DE CR SELECCIONADO AL FORMULARIO EDITAR
        If FrmContraRec.save Then
            MsgBox("Atención! Hay un CR, Guarda o Cancela para continuar.", vbInformation + vbOKOnly)
        Else
            ' Only the first open asks for access through FrmAcceso; VarClaveOK is read after that
            ' dialog closes.
            If Not PassReg Then
                VarOpcion = "Contra Recibos"
                FrmAcceso.ShowDialog()
            Else
                VarClaveOK = True
            End If

            If VarClaveOK = True Then
                PassReg = True

                ' In the CheckForm branch, FrmContraRec is closed before being shown again. Both
                ' branches set the same CRFromHist, NoDoc and button colour.
                If CheckForm(FrmContraRec) Then
                    FrmContraRec.Close()

                    CRFromHist = True
                    ' NoDoc receives the hidden IdReg key of the row, not the value of the NoDoc
                    ' column.
                    NoDoc = CInt(DGVDatos.CurrentRow.Cells.Item("IdReg").Value)
                    FrmContraRec.Show()
                    FrmMain.BtnContraR.BackColor = Color.Goldenrod

                Else
                    CRFromHist = True
                    NoDoc = CInt(DGVDatos.CurrentRow.Cells.Item("IdReg").Value)
                    FrmContraRec.Show()
                    FrmMain.BtnContraR.BackColor = Color.Goldenrod
                End If
            Else
                MsgBox("Contraseña incorrecta o usuario no autorizado.", vbInformation + vbOKOnly, "Mensaje del Sistema")
            End If
        End If
    End Sub

    'Celda Tipo
    Private Sub DGVDatos_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles DGVDatos.CellFormatting
        ' When a Tipo cell is formatted, the whole row is coloured by type, compared in upper
        ' case; any other value leaves the row style as it was.
        If DGVDatos.Columns(e.ColumnIndex).Name = "Tipo" Then
            Dim dataGridView1 As DataGridView = CType(sender, DataGridView)

            Select Case dataGridView1.Rows(e.RowIndex).Cells("Tipo").Value.ToString().ToUpper()
                Case "INSTALACIONES"
                    dataGridView1.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.LightGray
                    dataGridView1.Rows(e.RowIndex).DefaultCellStyle.ForeColor = Color.Black
                Case "MAQUINADOS"
                    dataGridView1.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.LightYellow
                    dataGridView1.Rows(e.RowIndex).DefaultCellStyle.ForeColor = Color.Black
                Case "GENERAL"
                    dataGridView1.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.LightBlue
                    dataGridView1.Rows(e.RowIndex).DefaultCellStyle.ForeColor = Color.Black
            End Select

        End If
    End Sub

    ''' <summary>
    ''' The week number is the text before the first space; for example, "12 ..." gives 12 and the
    ''' criterion Semana &lt;= 12 AND Estatus= 'PROGRAMADO'. This criterion ignores the date
    ''' pickers.
    ''' </summary>
    Private Sub Semana_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles Semana.SelectionChangeCommitted
        Dim str() As String = Semana.Text.Split(" ")

        Dim semBuscar As Integer = CInt(str(0))

        varCriterioConsulta = " Semana <= " & semBuscar & " AND Estatus= 'PROGRAMADO'"
        LlenaDatosSemanas()
    End Sub

    ''' <summary>
    ''' Same query and binding as LlenaDatos, run when a week is chosen.
    ''' </summary>
    Public Sub LlenaDatosSemanas()
        Dim strSql As String
        strSql = "SELECT IdReg, NoDoc, Fecha, FechaProg, Semana, Tipo, Proveedor, Estatus, Facturas, SKUs," &
                 "TotalDoc, TotalIns, TotalMaq, Moneda from CxPag where " & varCriterioConsulta & "ORDER BY NoDoc desc"

        Dim conn = New SqlConnection(cstring)
        Dim ds As DataSet
        Dim da As SqlDataAdapter
        Dim cmd As SqlCommand
        Try

            conn.Open()

            cmd = New SqlCommand
            cmd.CommandText = strSql
            cmd.CommandType = CommandType.Text
            cmd.Connection = conn

            da = New SqlDataAdapter(cmd)
            ds = New DataSet()

            da.Fill(ds)
            ' Mono would keep an old position past the end of a shorter list.
            BindingSource1.Position = 0
            BindingSource1.DataSource = ds.Tables(0).DefaultView
            BindingNavigator1.BindingSource = BindingSource1
            DGVDatos.DataSource = BindingSource1
            DGVDatos.Columns(0).Visible = False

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
    ''' The second report uses another preview form and its own varTipoReporte value, again shown
    ''' modally.
    ''' </summary>
    Private Sub btnPorPagar_Click(sender As Object, e As EventArgs) Handles btnPorPagar.Click
        varTipoReporte = "POR PAGAR LIST"
        Dim FormPreview As New FrmRepUniVCxP
        FormPreview.lblEncabezado.Text = "Reporte: Documentos por Pagar"
        FormPreview.Text = "Reporte: Documentos por Pagar"
        FormPreview.ShowDialog()
    End Sub

End Class
