' Lists accounts-payable documents from the CxPag table in a grid, lets the user search them by a
' chosen field within a payment-date range, and opens report forms or exports rows to Excel. On
' load the grid gets the 50 newest paid documents. After that, each search, date change or reset
' writes a WHERE body into the shared varCriterioConsulta and calls LlenaDatos, which rebinds the
' same BindingSource behind the grid and navigator. varReporteConsulta is set to 1 after a text
' search and to 0 after a date-only load. The Excel export reruns varCriterioConsulta, so it
' exports the rows of the last criterion built.
Imports System.Data.SqlClient
Imports Microsoft.Reporting.WinForms
Imports System.IO

Public Class FrmGastosGral
    Dim PassReg As Boolean
    ''' <summary>
    ''' Win32 entry points from user32, called only by the two MouseMove handlers below.
    ''' </summary>
    Private Declare Sub ReleaseCapture Lib "user32.Dll" ()
    Private Declare Sub SendMessage Lib "user32.Dll" (ByVal hWnd As IntPtr, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As Integer)
    ''' <summary>
    ''' Reacts only while the left button is held; hovering or pressing other buttons returns at
    ''' once.
    ''' </summary>
    Private Sub PanelBarraTitulo_MouseMove(sender As Object, e As MouseEventArgs) Handles PanelBarraTitulo.MouseMove
        If e.Button <> MouseButtons.Left Then Exit Sub
        ' Capture is released first so the panel no longer holds the mouse when the message is
        ' sent to this form's handle.
        ReleaseCapture()
        SendMessage(Me.Handle, &H112&, &HF012&, 0)
    End Sub
    ''' <summary>
    ''' Repeats the panel handler so that pressing on lblEmpresa behaves the same as pressing on the
    ''' panel itself.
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
    ''' <summary>
    ''' Resets the search flag, puts both pickers on today, loads the grid and fills the
    ''' search-field list. If assigning today changes a picker's value, that picker's ValueChanged
    ''' handler runs a date-range LlenaDatos first. CargarDGV, called afterwards, replaces that grid
    ''' content.
    ''' </summary>
    Private Sub FrmGastosGral_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        varReporteConsulta = 0
        dtpDesde.Text = Date.Today
        dtpHasta.Text = Date.Today
        CargarDGV()
        LlenaBusqueda()
    End Sub
    Sub CargarDGV()
        ' The first view takes the 50 highest NoDoc values among paid rows, with no date limit,
        ' unlike every criterion built later in this form. Its column list and order must match
        ' LlenaDatos and btnEditar, because FormatoFilas styles columns by position.
        Dim sql As String = "SELECT TOP 50 IdReg, NoDoc, FechaPago, Aplico, Tipo, Proveedor, Facturas, SKUs, TotalDoc, TotalIns, TotalMaq, Moneda, BancoIns, CuentaIns, RefBancIns, PagoIns, BancoMaq, CuentaMaq, RefBancMaq, PagoMaq from CxPag  where Pagado=1 ORDER BY NoDoc DESC"
        Dim con As New SqlConnection(cstring)
        With (con)
            Try
                'Try abrir conexión
                .Open()
                'Creación de objetos
                Dim cmd As New SqlCommand
                Dim da As SqlDataAdapter
                Dim ds As DataSet
                'Asignaciones
                cmd.CommandText = sql
                cmd.CommandType = CommandType.Text
                cmd.Connection = con
                'Llenar Datatable -----------------------------------------------
                da = New SqlDataAdapter(cmd)
                ds = New DataSet
                da.Fill(ds)
                ' The navigator shares this BindingSource, so its position and count follow the
                ' grid.
                ' Mono would keep an old position past the end of a shorter list.
                BindingSource1.Position = 0
                ' The grid builds its columns when it is bound, so hiding column 0 and calling
                ' FormatoFilas must come after this assignment.
                BindingSource1.DataSource = ds.Tables(0).DefaultView
                BindingNavigator1.BindingSource = BindingSource1
                DGVDatos.DataSource = BindingSource1
                ' Column 0 is IdReg: it stays in the bound data but is not shown.
                DGVDatos.Columns(0).Visible = False
                FormatoFilas()
                'Cerramos la conexión
                .Close()
                'Liberamos
                cmd = Nothing
            Catch ex As Exception
                'Si hay error, despliega el Mensaje
                MsgBox(ex.ToString)
            Finally
                .Dispose()
            End Try
        End With
    End Sub
    ''' <summary>
    ''' Styles columns by index in SELECT order, from 1 for NoDoc through 19 for PagoMaq. Adding or
    ''' reordering a selected column shifts every index here. With fewer than 20 columns, an index
    ''' past the end throws, and the caller's Catch shows that exception in a message box.
    ''' </summary>
    Sub FormatoFilas()
        With DGVDatos
            .Columns(1).HeaderText = "No. Doc." : .Columns(1).Width = 90 : .Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns(2).HeaderText = "Fecha Pago" : .Columns(2).Width = 90
            .Columns(3).HeaderText = "Aplicó" : .Columns(3).Width = 200
            .Columns(4).HeaderText = "Tipo Doc." : .Columns(4).Width = 105 : .Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns(5).HeaderText = "Proveedor" : .Columns(5).Width = 300
            .Columns(6).HeaderText = "Facturas" : .Columns(6).Width = 150
            .Columns(7).HeaderText = "SKUs" : .Columns(7).Width = 150

            ' C2 shows amounts as currency with two decimals in the current culture. For example,
            ' 1234.5 displays as $1,234.50 under a culture that uses $, commas and a period.
            .Columns(8).HeaderText = "Total Doc." : .Columns(8).DefaultCellStyle.Format = "C2" : .Columns(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight : .Columns(8).Width = 100
            .Columns(9).HeaderText = "Total INS." : .Columns(9).DefaultCellStyle.Format = "C2" : .Columns(9).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight : .Columns(9).Width = 95
            .Columns(10).HeaderText = "Total MAQ." : .Columns(10).DefaultCellStyle.Format = "C2" : .Columns(10).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight : .Columns(10).Width = 95

            .Columns(11).HeaderText = "Móneda." : .Columns(11).Width = 105

            .Columns(12).HeaderText = "Banco INS." : .Columns(12).Width = 95
            .Columns(13).HeaderText = "Cuenta INS" : .Columns(13).Width = 95 : .Columns(13).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns(14).HeaderText = "Referencia" : .Columns(14).Width = 95
            .Columns(15).HeaderText = "Pago INS." : .Columns(15).Width = 95 : .Columns(15).DefaultCellStyle.Format = "C2" : .Columns(15).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

            .Columns(16).HeaderText = "Banco MAQ." : .Columns(16).Width = 95
            .Columns(17).HeaderText = "Cuenta MAQ." : .Columns(17).Width = 100 : .Columns(17).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns(18).HeaderText = "Referencia" : .Columns(18).Width = 95
            .Columns(19).HeaderText = "Pago MAQ." : .Columns(19).Width = 95 : .Columns(19).DefaultCellStyle.Format = "C2" : .Columns(19).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        End With
    End Sub
    ''' <summary>
    ''' Builds the search-field list in memory, with Codigo as the ValueMember and Descripcion as
    ''' the text the user sees. bsFiltro_KeyDown compares the displayed text, so changing a
    ''' Descripcion here also requires the same change in that handler, or that choice stops
    ''' matching.
    ''' </summary>
    Sub LlenaBusqueda()
        Dim tabla As New DataTable("Tabla")
        ' Creamos las columnas
        tabla.Columns.Add("Codigo")
        tabla.Columns.Add("Descripcion")
        'Llenamos con los datos
        Dim fila As DataRow = tabla.NewRow()
        fila("Codigo") = "NoDoc"
        fila("Descripcion") = "No. Doc."
        tabla.Rows.Add(fila)
        fila = tabla.NewRow()
        fila("Codigo") = "Tipo"
        fila("Descripcion") = "Tipo Doc."
        tabla.Rows.Add(fila)
        fila = tabla.NewRow()
        fila("Codigo") = "Proveedor"
        fila("Descripcion") = "Proveedor"
        tabla.Rows.Add(fila)
        fila = tabla.NewRow()
        fila("Codigo") = "NoSKU"
        fila("Descripcion") = "No. SKU"
        tabla.Rows.Add(fila)
        fila = tabla.NewRow()
        fila("Codigo") = "NoFactura"
        fila("Descripcion") = "No. Factura"
        tabla.Rows.Add(fila)
        fila = tabla.NewRow()
        fila("Codigo") = "Moneda"
        fila("Descripcion") = "Móneda"
        tabla.Rows.Add(fila)
        fila = tabla.NewRow()
        fila("Codigo") = "BIns"
        fila("Descripcion") = "Banco Inst."
        tabla.Rows.Add(fila)
        fila = tabla.NewRow()
        fila("Codigo") = "Ctains"
        fila("Descripcion") = "Cuenta Inst."
        tabla.Rows.Add(fila)
        fila = tabla.NewRow()
        fila("Codigo") = "Bmaq"
        fila("Descripcion") = "Banco Maq."
        tabla.Rows.Add(fila)
        fila = tabla.NewRow()
        fila("Codigo") = "CtaMaq"
        fila("Descripcion") = "Cuenta Maq."
        tabla.Rows.Add(fila)
        'Llenamos el bindingsource
        bsCriterio.ComboBox.DataSource = tabla
        bsCriterio.ComboBox.ValueMember = "Codigo"
        bsCriterio.ComboBox.DisplayMember = "Descripcion"
    End Sub
    Private Sub bsFiltro_KeyDown(sender As Object, e As KeyEventArgs) Handles bsFiltro.KeyDown
        Try
            ' Only Enter runs a search; other keys just edit the filter text.
            If e.KeyCode = Keys.Enter Then
                ' Single quotes are doubled so the typed text stays inside the SQL string literal;
                ' for example, a'b becomes a''b.
                Dim filtro As String = bsFiltro.Text.Replace("'", "''")
                ' The branch is chosen by the combo's display text. If that text matches no
                ' branch, varCriterioConsulta keeps its previous value and LlenaDatos reruns that
                ' last criterion.
                If bsCriterio.ComboBox.Text = "No. Doc." Then
                    ' NoDoc is compared as a number through Val, which reads leading digits and
                    ' stops at the first other character. So 123abc gives 123, and text with no
                    ' leading digits gives 0, which searches for NoDoc = 0. Every branch adds
                    ' Pagado=1 and the picker range as yyyy-MM-dd strings.
                    varCriterioConsulta = " NoDoc = " & Val(bsFiltro.Text) & " AND Pagado=1 AND FechaPago BETWEEN '" & dtpDesde.Value.ToString("yyyy-MM-dd") & "' AND '" & dtpHasta.Value.ToString("yyyy-MM-dd") & "'"
                ElseIf bsCriterio.ComboBox.Text = "Tipo Doc." Then
                    ' Text fields use LIKE with % on both sides, so the typed text matches
                    ' anywhere in the value. An empty filter matches every non-null value of that
                    ' field in the date range.
                    varCriterioConsulta = " Tipo Like '%" & filtro & "%' AND Pagado=1 AND FechaPago BETWEEN '" & dtpDesde.Value.ToString("yyyy-MM-dd") & "' AND '" & dtpHasta.Value.ToString("yyyy-MM-dd") & "'"
                ElseIf bsCriterio.ComboBox.Text = "Proveedor" Then
                    varCriterioConsulta = " Proveedor like '%" & filtro & "%' AND Pagado=1 AND FechaPago BETWEEN '" & dtpDesde.Value.ToString("yyyy-MM-dd") & "' AND '" & dtpHasta.Value.ToString("yyyy-MM-dd") & "'"
                ElseIf bsCriterio.ComboBox.Text = "No. Factura" Then
                    varCriterioConsulta = " Facturas like '%" & filtro & "%' AND Pagado=1 AND FechaPago BETWEEN '" & dtpDesde.Value.ToString("yyyy-MM-dd") & "' AND '" & dtpHasta.Value.ToString("yyyy-MM-dd") & "'"
                ElseIf bsCriterio.ComboBox.Text = "No. SKU" Then
                    varCriterioConsulta = " SKUs like '%" & filtro & "%' AND Pagado=1 AND FechaPago BETWEEN '" & dtpDesde.Value.ToString("yyyy-MM-dd") & "' AND '" & dtpHasta.Value.ToString("yyyy-MM-dd") & "'"

                ElseIf bsCriterio.ComboBox.Text = "Móneda" Then
                    varCriterioConsulta = " Moneda Like '%" & filtro & "%' AND Pagado=1 AND FechaPago BETWEEN '" & dtpDesde.Value.ToString("yyyy-MM-dd") & "' AND '" & dtpHasta.Value.ToString("yyyy-MM-dd") & "'"
                ElseIf bsCriterio.ComboBox.Text = "Banco Inst." Then
                    varCriterioConsulta = " BancoIns like '%" & filtro & "%' AND Pagado=1 AND FechaPago BETWEEN '" & dtpDesde.Value.ToString("yyyy-MM-dd") & "' AND '" & dtpHasta.Value.ToString("yyyy-MM-dd") & "'"
                ElseIf bsCriterio.ComboBox.Text = "Cuenta Inst." Then
                    varCriterioConsulta = " CuentaIns like '%" & filtro & "%' AND Pagado=1 AND FechaPago BETWEEN '" & dtpDesde.Value.ToString("yyyy-MM-dd") & "' AND '" & dtpHasta.Value.ToString("yyyy-MM-dd") & "'"
                ElseIf bsCriterio.ComboBox.Text = "Banco Maq." Then
                    varCriterioConsulta = " BancoMaq like '%" & filtro & "%' AND Pagado=1 AND FechaPago BETWEEN '" & dtpDesde.Value.ToString("yyyy-MM-dd") & "' AND '" & dtpHasta.Value.ToString("yyyy-MM-dd") & "'"
                ElseIf bsCriterio.ComboBox.Text = "Cuenta Maq." Then
                    varCriterioConsulta = " CuentaMaq like '%" & filtro & "%' AND Pagado=1 AND FechaPago BETWEEN '" & dtpDesde.Value.ToString("yyyy-MM-dd") & "' AND '" & dtpHasta.Value.ToString("yyyy-MM-dd") & "'"
                End If
                LlenaDatos()
                ' A value of 1 marks that the grid now shows a text search; the date handlers and
                ' btnVerTodos set it back to 0.
                varReporteConsulta = 1
            End If
        Catch ex As Exception

        End Try
    End Sub
    Sub LlenaDatos()

        ' Shared loader for every filtered view. varCriterioConsulta must already hold a complete
        ' WHERE body, since it is inserted verbatim after where. Unlike CargarDGV there is no TOP
        ' limit, so a wide date range returns every matching row.
        Dim sql As String = "SELECT IdReg, NoDoc, FechaPago, Aplico, Tipo, Proveedor, Facturas, SKUs, TotalDoc, TotalIns, TotalMaq, Moneda, BancoIns, CuentaIns, RefBancIns, PagoIns, BancoMaq, CuentaMaq, RefBancMaq, PagoMaq from CxPag where " & varCriterioConsulta & " ORDER BY NoDoc DESC"

        Dim con As New SqlConnection(cstring)
        With (con)
            Try
                'Try abrir conexión
                .Open()
                'Creación de objetos
                Dim cmd As New SqlCommand
                Dim da As SqlDataAdapter
                Dim ds As DataSet
                'Asignaciones
                cmd.CommandText = sql
                cmd.CommandType = CommandType.Text
                cmd.Connection = con
                'Llenar Datatable -----------------------------------------------
                da = New SqlDataAdapter(cmd)
                ds = New DataSet
                da.Fill(ds)
                ' Mono would keep an old position past the end of a shorter list.
                BindingSource1.Position = 0
                BindingSource1.DataSource = ds.Tables(0).DefaultView
                BindingNavigator1.BindingSource = BindingSource1
                DGVDatos.DataSource = BindingSource1
                DGVDatos.Columns(0).Visible = False
                FormatoFilas()
                'Cerramos la conexión
                .Close()
                'Liberamos
                cmd = Nothing
            Catch ex As Exception
                'Si hay error, despliega el Mensaje
                MsgBox(ex.ToString)
            Finally
                .Dispose()
            End Try
        End With
    End Sub
    ''' <summary>
    ''' A date change discards the typed filter and reloads by date range only, so a text search
    ''' does not survive a change of either picker.
    ''' </summary>
    Private Sub dtpHasta_ValueChanged(sender As Object, e As EventArgs) Handles dtpHasta.ValueChanged
        bsFiltro.Text = ""
        ' This criterion has no Pagado=1 condition, so unlike the text searches and CargarDGV it
        ' is not limited to paid documents.
        varCriterioConsulta = "FechaPago BETWEEN '" & dtpDesde.Value.ToString("yyyy-MM-dd") & "' AND '" & dtpHasta.Value.ToString("yyyy-MM-dd") & "'"
        LlenaDatos()
        varReporteConsulta = 0
    End Sub
    Private Sub dtpDesde_ValueChanged(sender As Object, e As EventArgs) Handles dtpDesde.ValueChanged
        bsFiltro.Text = ""
        varCriterioConsulta = "FechaPago BETWEEN '" & dtpDesde.Value.ToString("yyyy-MM-dd") & "' AND '" & dtpHasta.Value.ToString("yyyy-MM-dd") & "'"
        LlenaDatos()
        varReporteConsulta = 0
    End Sub
    ''' <summary>
    ''' Performs the same reset as the two date handlers, using the range the pickers currently
    ''' hold.
    ''' </summary>
    Private Sub btnVerTodos_Click(sender As Object, e As EventArgs) Handles btnVerTodos.Click
        bsFiltro.Text = ""
        varCriterioConsulta = "FechaPago BETWEEN '" & dtpDesde.Value.ToString("yyyy-MM-dd") & "' AND '" & dtpHasta.Value.ToString("yyyy-MM-dd") & "'"
        LlenaDatos()
        varReporteConsulta = 0
    End Sub
    Private Sub btnPrint_Click(sender As Object, e As EventArgs) Handles btnPrint.Click
        ' The shared report type is set before the report form is created. ShowDialog then keeps
        ' this form waiting until the report window closes.
        varTipoReporte = "EGRESOS"
        Dim FORM As New FrmRepUniHCxP()
        FORM.lblEncabezado.Text = "Reporte: Gastos General - EGRESOS"
        FORM.Text = "Reporte: Gastos General - EGRESOS"
        FORM.ShowDialog()
    End Sub
    Private Sub btnEditar_Click(sender As Object, e As EventArgs) Handles btnEditar.Click
        Try
            ' 1) DataTable con los datos
            Dim dt As New DataTable()
            ' Uses whatever varCriterioConsulta holds, with no TOP limit and no ORDER BY, so the
            ' grid's row order is not carried into the export.
            Dim sql As String = "SELECT IdReg, NoDoc, FechaPago, Aplico, Tipo, Proveedor, Facturas, SKUs, TotalDoc, TotalIns, TotalMaq, Moneda, BancoIns, CuentaIns, RefBancIns, PagoIns, BancoMaq, CuentaMaq, RefBancMaq, PagoMaq from CxPag where " + varCriterioConsulta + ""
            Using cn As New SqlConnection(cstring)
                ' Fill opens and closes the connection itself, so no explicit Open is needed here.
                Using da As New SqlDataAdapter(sql, cn)
                    da.Fill(dt)
                End Using
            End Using
            ' 2) Cargar tu .rdlc desde la misma carpeta del ejecutable
            Dim rdlcPath As String = IO.Path.Combine(Application.StartupPath, "CuentasXPag\RptEgresos.rdlc")
            If Not File.Exists(rdlcPath) Then Throw New IO.FileNotFoundException("No se encontró el Reporte.", rdlcPath)
            Dim rpt As New LocalReport()
            rpt.ReportPath = rdlcPath
            ' 3) Asignar datasource (usa el nombre de DataSource de tu .rdlc)
            rpt.DataSources.Clear()
            ' DsCXP must equal the dataset name inside the rdlc, and the Desde and Hasta
            ' parameters set next must exist there, or the call fails into the Catch. Both dates
            ' are passed as dd/MM/yyyy text.
            rpt.DataSources.Add(New ReportDataSource("DsCXP", dt))
            ' 4) Parámetros
            rpt.SetParameters(New ReportParameter() {
                                New ReportParameter("Desde", dtpDesde.Value.ToString("dd/MM/yyyy")),
                                New ReportParameter("Hasta", dtpHasta.Value.ToString("dd/MM/yyyy"))
                            })
            ' 5) Pedir ruta para guardar el Excel
            Dim filePath As String
            Using saveFile As SaveFileDialog = New SaveFileDialog()
                saveFile.Filter = "Excel (*.xlsx)|*.xlsx"
                saveFile.FileName = "Egresos.xlsx"
                ' Cancelling the dialog leaves without writing any file.
                If saveFile.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
                filePath = saveFile.FileName
            End Using
            ' 6) Render directo a archivo usando el renderer EXCELOPENXML
            Dim warnings As Microsoft.Reporting.WinForms.Warning() = Nothing
            Dim streamIds As String() = Nothing
            Dim mime, extension, encoding As String
            extension = Nothing
            encoding = Nothing
            mime = Nothing
            ' EXCELOPENXML renders an .xlsx workbook into memory, and WriteAllBytes then creates
            ' or overwrites the chosen file.
            Dim bytes As Byte() =
            rpt.Render("EXCELOPENXML", Nothing, mime, encoding, extension, streamIds, warnings)
            IO.File.WriteAllBytes(filePath, bytes)
            ' UseShellExecute opens the file with the program Windows associates with .xlsx. On
            ' .NET Core and later it must be set explicitly, because its default there is False.
            Process.Start(New ProcessStartInfo(filePath) With {.UseShellExecute = True})
        Catch ex As Exception
            MessageBox.Show("No se pudo exportar a Excel: " & ex.Message, "Exportar", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Raised for every cell as it is painted, but acts only on the column named Tipo. It colors
    ''' the whole row from that cell's value, and values outside the three cases leave the row's
    ''' current colors unchanged.
    ''' </summary>
    Private Sub DGVDatos_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles DGVDatos.CellFormatting
        ' Colorear la fila según el Tipo
        If DGVDatos.Columns(e.ColumnIndex).Name = "Tipo" Then
            Dim dgv As DataGridView = CType(sender, DataGridView)
            ' Leer el tipo de la fila actual
            Dim tienda As String = dgv.Rows(e.RowIndex).Cells("Tipo").Value.ToString().ToUpper()
            Select Case tienda
                Case "INSTALACIONES"
                    dgv.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.LightGray
                    dgv.Rows(e.RowIndex).DefaultCellStyle.ForeColor = Color.Black
                Case "MAQUINADOS"
                    dgv.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.LightYellow
                    dgv.Rows(e.RowIndex).DefaultCellStyle.ForeColor = Color.Black
                Case "GENERAL"
                    dgv.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.LightBlue
                    dgv.Rows(e.RowIndex).DefaultCellStyle.ForeColor = Color.Black
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Follows the same pattern as btnPrint, with its own report type and report form.
    ''' </summary>
    Private Sub BtnGastos_Click(sender As Object, e As EventArgs) Handles BtnGastos.Click
        varTipoReporte = "EGRESOS-DEPTO"
        Dim FORM As New FrmRepUniVCxP()
        FORM.lblEncabezado.Text = "Reporte: Gastos General - EGRESOS X DEPARTAMENTO"
        FORM.Text = "Reporte: Gastos General - EGRESOS X DEPARTAMENTO"
        FORM.ShowDialog()
    End Sub
End Class
