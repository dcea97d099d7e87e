''' <summary>
''' Lists unpaid CxPag documents scheduled for today or earlier, totals unpaid amounts by currency
''' into age buckets, and passes a selected row to FrmAplicarP for payment. On load, CargarDGV fills
''' the grid with the default filter, LlenaBusqueda fills the search-field combo and CalcularAdeudo
''' fills the dollar and peso labels. Pressing Enter in bsFiltro rebuilds the shared
''' varCriterioConsulta and reruns the query through LlenaDatos, and btnVerTodos restores the
''' default. varReporteConsulta records which view is shown: 0 for the default and 1 after a search.
''' Both loaders bind through BindingSource1 and then call FormatoFilas, which depends on the fixed
''' column order of their SELECT.
''' </summary>
Public Class FrmAppPagos
    Dim PassReg As Boolean

    <Runtime.InteropServices.DllImport("user32.Dll")>
    Private Shared Sub ReleaseCapture()
    End Sub

    <Runtime.InteropServices.DllImport("user32.Dll")>
    Private Shared Sub SendMessage(hWnd As System.IntPtr, wMsg As Integer, wParam As Integer, lParam As Integer)

    End Sub

    Private Sub PanelBarraTitulo_MouseMove(sender As Object, e As MouseEventArgs) Handles PanelBarraTitulo.MouseMove
        ' Only a left-button drag acts, and mouse capture is released before the message goes to
        ' this form's own handle; lblEmpresa_MouseMove repeats the same two steps, so a drag on
        ' the label acts like a drag on the panel.
        If e.Button <> MouseButtons.Left Then Exit Sub
        ReleaseCapture()
        SendMessage(Me.Handle, &H112&, &HF012&, 0)
    End Sub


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

    Private Sub FrmAppPagos_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Marks the unfiltered view; the Enter handler sets it to 1 after a search and btnVerTodos
        ' sets it back to 0.
        varReporteConsulta = 0
        Call CargarDGV()
        Call LlenaBusqueda()
        ' In this form only Load calls this, so the age totals reflect all unpaid documents and do
        ' not follow later searches.
        Call CalcularAdeudo()
    End Sub


    Public Sub CalcularAdeudo()
        Dim hoy As Date = Date.Today
        ' Date.Today has no time part, and the parameters are SqlDbType.Date; if today is day 40
        ' of the year, @F8 is day 32, @F15 is day 25 and @F30 is day 10.
        Dim fecha8Dias As Date = hoy.AddDays(-8)
        Dim fecha15Dias As Date = hoy.AddDays(-15)
        Dim fecha30Dias As Date = hoy.AddDays(-30)

        ' The nested Using blocks dispose the reader, command and connection even when an
        ' exception escapes; there is no Catch here, so a failure propagates to the caller.
        Using cn As New SqlClient.SqlConnection(cstring)
            cn.Open()

            ' Each bucket is measured back from today: a document 10 days old falls between @F15
            ' and @F8 (Rango15), and one 40 days old falls in Rango30Mas; one exactly 8 or 15 days old
            ' counts once, in the newer bucket. TotalGeneral has no date filter, so it also counts
            ' unpaid documents scheduled after today, which the grid does not list.
            Dim sql As String = "SELECT 
        Moneda,
        SUM(CASE WHEN FechaProg BETWEEN @F8 AND @Hoy THEN TotalDoc ELSE 0 END) AS Rango8,
        SUM(CASE WHEN FechaProg >= @F15 AND FechaProg < @F8 THEN TotalDoc ELSE 0 END) AS Rango15,
        SUM(CASE WHEN FechaProg >= @F30 AND FechaProg < @F15 THEN TotalDoc ELSE 0 END) AS Rango30,
        SUM(CASE WHEN FechaProg < @F30 THEN TotalDoc ELSE 0 END) AS Rango30Mas,
        SUM(TotalDoc) AS TotalGeneral
     FROM CxPag
     WHERE Pagado = 0
     GROUP BY Moneda"

            Using cmd As New SqlClient.SqlCommand(sql, cn)
                cmd.Parameters.Add("@Hoy", SqlDbType.Date).Value = hoy
                cmd.Parameters.Add("@F8", SqlDbType.Date).Value = fecha8Dias
                cmd.Parameters.Add("@F15", SqlDbType.Date).Value = fecha15Dias
                cmd.Parameters.Add("@F30", SqlDbType.Date).Value = fecha30Dias

                Using dr As SqlClient.SqlDataReader = cmd.ExecuteReader()
                    While dr.Read()
                        ' Moneda is compared exactly, so only "DOLAR - USD" and "PESOS - MXN" rows
                        ' reach the labels; other currencies are read and ignored, and a currency
                        ' with no unpaid rows leaves its labels as they were. C2 uses the current
                        ' culture's currency symbol and two decimals for both currencies.
                        Dim moneda As String = dr("Moneda").ToString()

                        If moneda = "DOLAR - USD" Then
                            RecD8.Text = Convert.ToDecimal(dr("Rango8")).ToString("C2")
                            RecD15.Text = Convert.ToDecimal(dr("Rango15")).ToString("C2")
                            RecD30.Text = Convert.ToDecimal(dr("Rango30")).ToString("C2")
                            RecD30Mas.Text = Convert.ToDecimal(dr("Rango30Mas")).ToString("C2")
                            TotalDls.Text = Convert.ToDecimal(dr("TotalGeneral")).ToString("C2")
                        End If

                        If moneda = "PESOS - MXN" Then
                            RecP8.Text = Convert.ToDecimal(dr("Rango8")).ToString("C2")
                            RecP15.Text = Convert.ToDecimal(dr("Rango15")).ToString("C2")
                            RecP30.Text = Convert.ToDecimal(dr("Rango30")).ToString("C2")
                            RecP30Mas.Text = Convert.ToDecimal(dr("Rango30Mas")).ToString("C2")
                            TotalMxn.Text = Convert.ToDecimal(dr("TotalGeneral")).ToString("C2")
                        End If
                    End While
                End Using
            End Using
        End Using
    End Sub


    Public Sub CargarDGV()
        Dim sSQL As String
        ' CAST to DATE drops any time part, so a document scheduled later today is still listed;
        ' rows come newest NoDoc first.
        sSQL = "SELECT IdReg, NoDoc, FechaProg, Semana, Tipo, Proveedor, TotalDoc, TotalIns, TotalMaq, Moneda FROM CxPag WHERE Pagado=0 And CAST(FechaProg AS DATE) <= CAST(GETDATE() AS DATE) ORDER BY NoDoc DESC"
        ' Stores the same condition and ORDER BY as the query above, so LlenaDatos, which appends
        ' it after "where", reproduces this default view.
        varCriterioConsulta = " Pagado=0 And CAST(FechaProg As Date) <= CAST(GETDATE() As Date) ORDER BY NoDoc DESC"


        Dim cn As New SqlClient.SqlConnection(cstring)
        Try
            cn.Open()
            Dim cmd As New SqlClient.SqlCommand
            cmd.CommandText = sSQL
            cmd.CommandType = CommandType.Text
            cmd.Connection = cn

            Dim da As New SqlClient.SqlDataAdapter(cmd)
            Dim ds As New DataSet

            da.Fill(ds)
            ' Mono would keep an old position past the end of a shorter list.
            BindingSource1.Position = 0
            ' The grid is bound to the DataTable's DefaultView, and each call replaces the whole
            ' data source instead of merging rows.
            BindingSource1.DataSource = ds.Tables(0).DefaultView
            BindingNavigator1.BindingSource = BindingSource1
            ' The navigator and the grid share BindingSource1, so paging and grid selection stay
            ' in step. Column 0 is IdReg; once hidden it is still read by AbrirFormDatos through
            ' Cells("IdReg").
            DGVDatos.DataSource = BindingSource1


            ''''('''''''''''''''''''''''''''''''''''''''''''''
            DGVDatos.Columns(0).Visible = False
            '''''''''''''''''''''''''''''''''''''''''''''''''

            FormatoFilas()
            ''''''''''''''''''''''''''''''''''''''''''''''''''''

            cn.Close()
            cmd = Nothing
        Catch ex As Exception
            ' The full exception text is shown, and the grid keeps whatever source it was bound to
            ' before; Finally disposes the connection whether or not Open succeeded.
            MsgBox(ex.ToString, MsgBoxStyle.Information)
        Finally
            cn.Dispose()
        End Try
    End Sub


    ''' <summary>
    ''' Columns are styled by position, 1 to 9, matching the SELECT in CargarDGV and LlenaDatos.
    ''' Reordering that column list moves these headers and formats onto the wrong fields, and a
    ''' result with fewer than ten columns makes the index lookups throw.
    ''' </summary>
    Public Sub FormatoFilas()
        With DGVDatos
            .Columns(1).HeaderText = "No. Doc."
            .Columns(1).Width = 75
            .Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

            .Columns(2).HeaderText = "Fecha Prog."
            .Columns(2).Width = 90
            .Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

            .Columns(3).HeaderText = "Sem."
            .Columns(3).Width = 50
            .Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

            .Columns(4).HeaderText = "Tipo Doc."
            .Columns(4).Width = 115
            .Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

            .Columns(5).HeaderText = "Proveedor"
            .Columns(5).Width = 275

            .Columns(6).HeaderText = "Total Doc."
            ' Columns 6 to 8 hold amounts, so they get C2 currency format and right alignment,
            ' unlike the centered text and date columns.
            .Columns(6).DefaultCellStyle.Format = "C2"
            .Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns(6).Width = 100

            .Columns(7).HeaderText = "Total INS."
            .Columns(7).DefaultCellStyle.Format = "C2"
            .Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns(7).Width = 95

            .Columns(8).HeaderText = "Total MAQ."
            .Columns(8).DefaultCellStyle.Format = "C2"
            .Columns(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns(8).Width = 95

            .Columns(9).HeaderText = "Móneda."
            .Columns(9).Width = 95
            .Columns(9).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter


        End With
    End Sub


    ''' <summary>
    ''' Codigo holds the database column name and is the ValueMember, while Descripcion is the label
    ''' shown. The Enter handler compares the shown Descripcion text, not Codigo, so renaming a
    ''' label here requires the same change there.
    ''' </summary>
    Public Sub LlenaBusqueda()
        Dim tblBusqueda As New DataTable("Tabla")
        tblBusqueda.Columns.Add("Codigo")
        tblBusqueda.Columns.Add("Descripcion")


        ''''''''''''''''''''''''''''''''''''
        Dim NewRow As DataRow
        NewRow = tblBusqueda.NewRow()
        NewRow("Codigo") = "NoDoc"
        NewRow("Descripcion") = "No. Doc."
        tblBusqueda.Rows.Add(NewRow)
        ''''''''''''''''''''''''''''''''''''


        ''''''''''''''''''''''''''''''''''''
        NewRow = tblBusqueda.NewRow()
        NewRow("Codigo") = "Semana"
        NewRow("Descripcion") = "Semana"
        tblBusqueda.Rows.Add(NewRow)
        ''''''''''''''''''''''''''''''''''''

        ''''''''''''''''''''''''''''''''''''
        NewRow = tblBusqueda.NewRow()
        NewRow("Codigo") = "Tipo"
        NewRow("Descripcion") = "Tipo Doc."
        tblBusqueda.Rows.Add(NewRow)
        ''''''''''''''''''''''''''''''''''''

        ''''''''''''''''''''''''''''''''''''
        NewRow = tblBusqueda.NewRow()
        NewRow("Codigo") = "Proveedor"
        NewRow("Descripcion") = "Proveedor"
        tblBusqueda.Rows.Add(NewRow)
        ''''''''''''''''''''''''''''''''''''


        ''''''''''''''''''''''''''''''''''''
        NewRow = tblBusqueda.NewRow()
        NewRow("Codigo") = "Moneda"
        ' The accented "Móneda" label must match the ElseIf test in bsFiltro_KeyDown exactly, or a
        ' currency search falls through.
        NewRow("Descripcion") = "Móneda"
        tblBusqueda.Rows.Add(NewRow)
        ''''''''''''''''''''''''''''''''''''

        bsCriterio.ComboBox.DataSource = tblBusqueda
        bsCriterio.ComboBox.ValueMember = "Codigo"
        bsCriterio.ComboBox.DisplayMember = "Descripcion"
    End Sub

    Private Sub bsFiltro_KeyDown(sender As Object, e As KeyEventArgs) Handles bsFiltro.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then
                ' Apostrophes are doubled for the LIKE branches, so typing A'B under Proveedor
                ' yields Proveedor like '%A''B%'. TryParse leaves FiltroNum at 0 on text that is
                ' not a whole number, so "abc" under No. Doc. searches NoDoc = 0 and finds
                ' nothing.
                Dim FiltroTexto As String = bsFiltro.Text.Replace("'", "''")
                Dim FiltroNum As Long = 0
                Long.TryParse(bsFiltro.Text.Trim(), FiltroNum)
                ' Each branch re-adds the default unpaid and due-date condition, so a search only
                ' narrows the default list. If no label matches, varCriterioConsulta keeps its
                ' previous value and LlenaDatos reruns the last query.
                If bsCriterio.ComboBox.Text = "No. Doc." Then
                    varCriterioConsulta = " NoDoc = " & FiltroNum & " And Pagado=0 And CAST(FechaProg As Date) <= CAST(GETDATE() As Date) ORDER BY NoDoc DESC"
                ElseIf bsCriterio.ComboBox.Text = "Semana" Then
                    varCriterioConsulta = " Semana = " & FiltroNum & " And Pagado=0 And CAST(FechaProg As Date) <= CAST(GETDATE() As Date) ORDER BY NoDoc DESC"
                ElseIf bsCriterio.ComboBox.Text = "Móneda" Then
                    varCriterioConsulta = " Moneda Like '%" & FiltroTexto & "%' And Pagado=0 And CAST(FechaProg As Date) <= CAST(GETDATE() As Date) ORDER BY NoDoc DESC"
                ElseIf bsCriterio.ComboBox.Text = "Tipo Doc." Then
                    varCriterioConsulta = " Tipo Like '%" & FiltroTexto & "%' And Pagado=0 And CAST(FechaProg As Date) <= CAST(GETDATE() As Date) ORDER BY NoDoc DESC"
                ElseIf bsCriterio.ComboBox.Text = "Proveedor" Then
                    varCriterioConsulta = " Proveedor like '%" & FiltroTexto & "%' And Pagado=0 And CAST(FechaProg As Date) <= CAST(GETDATE() As Date) ORDER BY NoDoc DESC"
                End If
                LlenaDatos()
                varReporteConsulta = 1
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Same load steps as CargarDGV, with the WHERE text taken from varCriterioConsulta. That value
    ''' must contain a condition, optionally followed by ORDER BY; an empty value leaves a bare
    ''' "where ", which the server rejects and the Catch reports.
    ''' </summary>
    Public Sub LlenaDatos()
        Dim sSQL As String

        sSQL = "SELECT IdReg, NoDoc, FechaProg, Semana, Tipo, Proveedor, TotalDoc, TotalIns, TotalMaq, Moneda FROM CxPag where " & varCriterioConsulta & ""

        Dim cn As New SqlClient.SqlConnection(cstring)
        Try
            cn.Open()
            Dim cmd As New SqlClient.SqlCommand
            cmd.CommandText = sSQL
            cmd.CommandType = CommandType.Text
            cmd.Connection = cn

            Dim da As New SqlClient.SqlDataAdapter(cmd)
            Dim ds As New DataSet

            da.Fill(ds)
            ' Mono would keep an old position past the end of a shorter list.
            BindingSource1.Position = 0
            BindingSource1.DataSource = ds.Tables(0).DefaultView
            BindingNavigator1.BindingSource = BindingSource1
            DGVDatos.DataSource = BindingSource1

            ''''('''''''''''''''''''''''''''''''''''''''''''''''
            DGVDatos.Columns(0).Visible = False
            '''''''''''''''''''''''''''''''''''''''''''''''''

            FormatoFilas()
            ''''''''''''''''''''''''''''''''''''''''''''''''''''

            cn.Close()
            cmd = Nothing
        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Information)
        Finally
            cn.Dispose()
        End Try
    End Sub

    Private Sub btnVerTodos_Click(sender As Object, e As EventArgs) Handles btnVerTodos.Click
        ' Only the text box is cleared, and the combo keeps its selected field for the next
        ' search.
        bsFiltro.Text = ""
        Call CargarDGV()
        varReporteConsulta = 0
    End Sub

    Private Sub btnPrint_Click(sender As Object, e As EventArgs) Handles btnPrint.Click
        ' The report type is set before the report form is created and shown modally, and this
        ' handler waits until the dialog closes.
        varTipoReporte = "DOCS A PAGAR"
        Dim frmRepUni As New FrmRepUniVCxP
        ' Asigna un valor al Label en el formulario de destino
        frmRepUni.lblEncabezado.Text = "Reporte: Documentos a Pagar"

        ' Asigna valores a otros controles en el formulario de destino
        frmRepUni.Text = "Reporte: Documentos a Pagar" ' Cambiar el título de la ventana

        ' Muestra el formulario de destino
        frmRepUni.ShowDialog()
    End Sub

    Private Sub btnEditar_Click(sender As Object, e As EventArgs) Handles btnEditar.Click
        AbrirFormDatos()
    End Sub

    Public Sub AbrirFormDatos()
        ' Stops with a message when there is no current row, the current row is the new-row
        ' placeholder, or its IdReg is null, since the lines below convert that cell.
        If DGVDatos.CurrentRow Is Nothing OrElse DGVDatos.CurrentRow.IsNewRow OrElse IsDBNull(DGVDatos.CurrentRow.Cells("IdReg").Value) Then
            MsgBox("Seleccione un registro válido.", MsgBoxStyle.Information, "Mensaje del Sistema")
            Exit Sub
        End If

        ' The shared NoDoc receives IdReg, the hidden key, while FrmAplicarP.NoDoc displays the
        ' NoDoc column.
        NoDoc = CInt(DGVDatos.CurrentRow.Cells("IdReg").Value)
        TipoReg = DGVDatos.CurrentRow.Cells("Tipo").Value

        FrmAplicarP.NoDoc.Text = DGVDatos.CurrentRow.Cells("NoDoc").Value
        FrmAplicarP.Proveedor.Text = DGVDatos.CurrentRow.Cells("Proveedor").Value
        FrmAplicarP.Total.Text = CDbl(DGVDatos.CurrentRow.Cells("TotalDoc").Value).ToString("C2")

        ' A single-space custom format makes the picker display blank until a date is chosen,
        ' although its Value still holds a date.
        FrmAplicarP.FechaPago.Format = DateTimePickerFormat.Custom
        FrmAplicarP.FechaPago.CustomFormat = " "

        ' FrmAplicarP is the default instance and is reused between openings, so the payment
        ' fields are cleared each time. The grid here is not reloaded after the dialog closes.
        FrmAplicarP.PagoIns.Text = ""
        FrmAplicarP.RefBancIns.Text = ""
        FrmAplicarP.PagoMaq.Text = ""
        FrmAplicarP.RefBancMaq.Text = ""
        FrmAplicarP.ShowDialog()
    End Sub

    Private Sub DGVDatos_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles DGVDatos.CellFormatting
        ' CellFormatting fires for every cell, but only the Tipo cell changes anything; it sets
        ' the style of the whole row, so the other cells in that row pick it up.
        If DGVDatos.Columns(e.ColumnIndex).Name = "Tipo" Then
            Dim dgv As DataGridView = DirectCast(sender, DataGridView)

            ' Obtiene el valor de la celda en mayúsculas
            Dim cellValue As String = dgv.Rows(e.RowIndex).Cells("Tipo").Value.ToString().ToUpper()

            ' Aplica formato según el valor de la celda
            Select Case cellValue
                Case "INSTALACIONES"
                    dgv.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.LightGray
                    dgv.Rows(e.RowIndex).DefaultCellStyle.ForeColor = Color.Black

                Case "MAQUINADOS"
                    dgv.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.LightYellow
                    dgv.Rows(e.RowIndex).DefaultCellStyle.ForeColor = Color.Black

                Case "GENERAL"
                    dgv.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.LightBlue
                    dgv.Rows(e.RowIndex).DefaultCellStyle.ForeColor = Color.Black

                ' Other types leave the row's existing colors unchanged.
                Case Else
                    ' No hace nada para otros valores
            End Select
        End If
    End Sub

    Private Sub BtnBancos_Click(sender As Object, e As EventArgs) Handles BtnBancos.Click
        AbrirCatalogoUniversal("Bancos", "Bancos", "App. de Pagos")
    End Sub

    ''' <summary>
    ''' VarNombreForm is set before the catalog form is touched. The table name, grid load and title
    ''' are then applied in that order to the default instance of FrmCatUniversalResponsive before
    ''' it is shown modally.
    ''' </summary>
    Public Sub AbrirCatalogoUniversal(Tabla As String, Titulo As String, NombreForm As String)
        VarNombreForm = NombreForm
        FrmCatUniversalResponsive.tblname(Tabla)
        FrmCatUniversalResponsive.CargarDGV1()
        FrmCatUniversalResponsive.setTitulo(Titulo)
        FrmCatUniversalResponsive.ShowDialog()
    End Sub

End Class
