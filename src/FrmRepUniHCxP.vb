Imports Microsoft.Reporting.WinForms
Public Class FrmRepUniHCxP
    ''' <summary>
    ''' Saved left and top position of the form, captured just before it is enlarged so that a
    ''' second double-click can restore it.
    ''' </summary>
    Dim lx, ly As Integer
    ''' <summary>
    ''' Saved width and height of the form, paired with lx and ly for the restore step.
    ''' </summary>
    Dim sw, sh As Integer
    ''' <summary>
    ''' True while the form is stretched over the primary screen's working area; starts False, so
    ''' the first double-click enlarges.
    ''' </summary>
    Dim VarVentanaEstatus As Boolean

    Private Sub btnCerrar_Click(sender As Object, e As EventArgs) Handles btnCerrar.Click
        Me.Close()
    End Sub


    ''' <summary>
    ''' Acts only while the left button is held; capture is released, then the message is sent to
    ''' this form's own window handle, with the same values as the title-bar panel handler.
    ''' </summary>
    Private Sub lblEncabezado_MouseMove(sender As Object, e As MouseEventArgs) Handles lblEncabezado.MouseMove
        If e.Button <> MouseButtons.Left Then Exit Sub
        ReleaseCapture()
        SendMessage(Me.Handle, &H112&, &HF012&, 0)
    End Sub

    Private Sub PanelBarraTitulo_MouseMove(sender As Object, e As MouseEventArgs) Handles PanelBarraTitulo.MouseMove
        If e.Button <> MouseButtons.Left Then Exit Sub
        ReleaseCapture()
        SendMessage(Me.Handle, &H112&, &HF012&, 0)
    End Sub

    <System.Runtime.InteropServices.DllImport("user32.Dll", EntryPoint:="ReleaseCapture")>
    Private Shared Sub ReleaseCapture()
    End Sub

    <System.Runtime.InteropServices.DllImport("user32.Dll", EntryPoint:="SendMessage")>
    Private Shared Sub SendMessage(hWnd As IntPtr, wMsg As Int32, wParam As Int32, lParam As Int32)
    End Sub

    ''' <summary>
    ''' The value of varTipoReporte chooses both the query on CxPag and the .rdlc layout; any other
    ''' value shows an error and leaves the viewer empty.
    ''' </summary>
    Private Sub FrmRepUniHCxP_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Dim dbConn As New SqlClient.SqlConnection(cstring)
            Dim dbAdpt As SqlClient.SqlDataAdapter
            Dim dtstListaOC As New DataSet
            Dim dtstLista As New DataSet
            Dim varSql As String = ""
            Dim varSql2 As String = ""
            Dim varReportPath As String = ""
            Dim ds1 As ReportDataSource = Nothing
            Dim ds2 As ReportDataSource = Nothing
            Dim ParámetrosDefinidos As Boolean = False

            Select Case varTipoReporte
                Case "CONTRAREC-LIST"
                    ' varCriterioConsulta is joined straight before "ORDER BY" with no separating
                    ' space, so it must end in a space and hold a valid WHERE condition.
                    varSql = "SELECT IdReg, NoDoc, Fecha, FechaProg, Semana, Tipo, Proveedor, Estatus, Facturas, SKUs,TotalDoc, TotalIns, TotalMaq, Moneda from CxPag where " & varCriterioConsulta & "ORDER BY NoDoc desc"
                    varReportPath = "CuentasXPag\RptCRList.rdlc"

                Case "EGRESOS"
                    varSql = "SELECT IdReg, NoDoc, FechaPago, Aplico, Tipo, Proveedor, Facturas, SKUs, TotalDoc, TotalIns, TotalMaq, Moneda, BancoIns, CuentaIns, RefBancIns, PagoIns, BancoMaq, CuentaMaq, RefBancMaq, PagoMaq from CxPag where " & varCriterioConsulta & "ORDER BY NoDoc desc"
                    varReportPath = "CuentasXPag\RptEgresos.rdlc"
                    ParámetrosDefinidos = True

                Case Else
                    MessageBox.Show("Tipo de reporte no válido.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
            End Select

            ' The inner Finally closes the connection even when Fill throws; that exception then
            ' reaches the outer Catch and is shown as a message.
            Try
            dbConn.Open()

            If varSql.Trim <> "" Then
                dbAdpt = New SqlClient.SqlDataAdapter(New SqlClient.SqlCommand(varSql, dbConn))
                dbAdpt.Fill(dtstListaOC)
            End If

            If varSql2.Trim <> "" Then
                dbAdpt = New SqlClient.SqlDataAdapter(New SqlClient.SqlCommand(varSql2, dbConn))
                dbAdpt.Fill(dtstLista)
            End If

            Finally
            dbConn.Close()
            End Try

            ' Existing data sources are cleared before the new path is set so that a reload does
            ' not keep a stale source.
            With RPVDatos.LocalReport
                .DataSources.Clear()
                .ReportPath = varReportPath
            End With

            ' Only EGRESOS sets parameters, taking the Desde and Hasta dates from the pickers on
            ' FrmGastosGral; that layout must declare both names.
            If ParámetrosDefinidos = True Then
                If varTipoReporte = "EGRESOS" Then
                    Dim ParámetrosReporte(1) As ReportParameter
                    ParámetrosReporte(0) = New ReportParameter("Desde", FrmGastosGral.dtpDesde.Value)
                    ParámetrosReporte(1) = New ReportParameter("Hasta", FrmGastosGral.dtpHasta.Value)
                    RPVDatos.LocalReport.SetParameters(ParámetrosReporte)
                End If
            End If

            Select Case varTipoReporte
                Case "CONTRAREC-LIST"
                    ' The name DsCXP must match the dataset name in the .rdlc. Fill creates the
                    ' table even when no rows match, so Tables(0) exists and the report renders
                    ' empty.
                    ds1 = New ReportDataSource("DsCXP", dtstListaOC.Tables(0))

                Case "EGRESOS"
                    ds1 = New ReportDataSource("DsCXP", dtstListaOC.Tables(0))

            End Select

            If ds1 IsNot Nothing Then
                RPVDatos.LocalReport.DataSources.Add(ds1)
            End If
            If ds2 IsNot Nothing Then
                RPVDatos.LocalReport.DataSources.Add(ds2)
            End If

            RPVDatos.SetDisplayMode(Microsoft.Reporting.WinForms.DisplayMode.PrintLayout)
            RPVDatos.RefreshReport()

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub


    ''' <summary>
    ''' Toggles between saved bounds and the full working area: a form at (100,50) sized 800x600
    ''' fills the screen, and the next double-click puts it back at (100,50), 800x600.
    ''' </summary>
    Private Sub PanelBarraTitulo_DoubleClick(sender As Object, e As EventArgs) Handles PanelBarraTitulo.DoubleClick
        If VarVentanaEstatus = False Then
            lx = Me.Location.X
            ly = Me.Location.Y
            sw = Me.Size.Width
            sh = Me.Size.Height
            Me.Size = Screen.PrimaryScreen.WorkingArea.Size
            Me.Location = Screen.PrimaryScreen.WorkingArea.Location
            VarVentanaEstatus = True
        ElseIf VarVentanaEstatus = True Then
            Me.Size = New System.Drawing.Size(sw, sh)
            Me.Location = New System.Drawing.Point(lx, ly)
            VarVentanaEstatus = False
        End If
    End Sub

End Class
