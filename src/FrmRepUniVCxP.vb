Imports System.Data.Sql
Imports System.Data.SqlClient


''' <summary>
''' Displays one accounts-payable report in the RPVDatos viewer. On load, the value of
''' varTipoReporte selects the query, the .rdlc file and the dataset name. The header label and the
''' title panel are used to move and maximize the window.
''' </summary>
Public Class FrmRepUniVCxP
    Private Sub btnCerrar_Click(sender As Object, e As EventArgs) Handles btnCerrar.Click
        Me.Close()
    End Sub
    Private Declare Sub ReleaseCapture Lib "user32.Dll" ()
    Private Declare Sub SendMessage Lib "user32.Dll" (ByVal hWnd As IntPtr, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As Integer)
    Private Sub lblEncabezado_MouseMove(sender As Object, e As MouseEventArgs) Handles lblEncabezado.MouseMove
        ' Only a left-button drag acts; any other mouse movement returns before either Win32 call
        ' is made.
        If e.Button <> MouseButtons.Left Then Exit Sub
        ReleaseCapture()
        ' Capture is released first so the message sent to the form's own handle is handled by the
        ' form rather than by the label.
        SendMessage(Me.Handle, &H112, &HF012, 0)
    End Sub
    Private Sub PanelBarraTitulo_MouseMove(sender As Object, e As MouseEventArgs) Handles PanelBarraTitulo.MouseMove
        If e.Button <> MouseButtons.Left Then Exit Sub
        ReleaseCapture()
        SendMessage(Me.Handle, &H112, &HF012, 0)
    End Sub
    ''' <summary>
    ''' Builds the SQL, fills the dataset, then binds the result to the viewer. Any exception from
    ''' querying or rendering lands in the outer Catch, which shows the message under the
    ''' application title and leaves the viewer empty.
    ''' </summary>
    Private Sub FrmRepUniVCxP_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            Dim cn As SqlConnection
            Dim da As SqlDataAdapter
            Dim ds As DataSet
            Dim dsSub1 As DataSet
            Dim dsSub2 As DataSet

            cn = New SqlConnection(cstring)
            ds = New DataSet
            dsSub1 = New DataSet
            dsSub2 = New DataSet
            ' SQLDetEnt and SQLDetSal stay empty in every case below, so both sub-dataset fills
            ' and both sub data sources are skipped.
            Dim SQLCen As String = "", SQLDet As String = "", SQLDetEnt As String = "", SQLDetSal As String = ""
            Dim Report As String = ""
            Dim rptDataSource As Microsoft.Reporting.WinForms.ReportDataSource = Nothing
            Dim rptDataSource_Sub1 As Microsoft.Reporting.WinForms.ReportDataSource = Nothing
            Dim rptDataSource_Sub2 As Microsoft.Reporting.WinForms.ReportDataSource = Nothing
            Dim ParámetrosDefinidos As Boolean = False


            Select Case varTipoReporte
                Case "CONTRA RECIBOS"
                    ' NoDoc is joined without quotes, so it must be numeric text.
                    SQLCen = "SELECT * FROM CxPag WHERE NoDoc=" & NoDoc

                    Report = "CuentasXPag\RptContraRec.rdlc"
                    ' EGRESOS-DEPTO also sets this flag, but the parameter block below only runs
                    ' for CONTRA RECIBOS.
                    ParámetrosDefinidos = True

                Case "POR PAGAR LIST"
                    ' The criterion must end with a space, because ORDER BY is appended directly;
                    ' for example, "Estatus='A' " yields "...Estatus='A' ORDER BY NoDoc desc".
                    SQLCen = "SELECT IdReg, NoDoc, Fecha, FechaProg, Semana, Tipo, Proveedor, Estatus, Facturas, SKUs,TotalDoc, TotalIns, TotalMaq, Moneda from CxPag where " & varCriterioConsulta & "ORDER BY NoDoc desc"
                    Report = "CuentasXPag\RptDocsPorPagar.rdlc"
                Case "DOCS A PAGAR"
                    SQLCen = "SELECT IdReg, NoDoc, Fecha, FechaProg, Semana, Tipo, Proveedor, Estatus, Facturas, SKUs,TotalDoc, TotalIns, TotalMaq, Moneda from CxPag where " & varCriterioConsulta
                    Report = "CuentasXPag\RptDocsPorPagar.rdlc"

                Case "EGRESOS-DEPTO"
                    SQLCen = "SELECT * from VwResumenPedidos where " & varCriterioConsulta & ""
                    Report = "CuentasXPag\RptEgresosDep.rdlc"
                    ParámetrosDefinidos = True

                Case Else
                    MessageBox.Show("Tipo de reporte no válido.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ' An unknown report type returns before the connection is opened, so the
                    ' viewer stays blank.
                    Return
            End Select
            ' The Finally block closes the connection even when Fill throws; that exception then
            ' reaches the outer Catch.
            Try
            cn.Open()
            If SQLCen <> "" Then
                da = New SqlDataAdapter(New SqlCommand(SQLCen, cn))
                da.Fill(ds)
            End If
            If SQLDetEnt <> "" Then
                da = New SqlDataAdapter(New SqlCommand(SQLDetEnt, cn))
                da.Fill(dsSub1)
            End If
            If SQLDetSal <> "" Then
                da = New SqlDataAdapter(New SqlCommand(SQLDetSal, cn))
                da.Fill(dsSub2)
            End If

            Finally
            cn.Close()
            End Try
            With RPVDatos.LocalReport
                ' Clearing first keeps data sources from an earlier load from staying attached to
                ' the new report path.
                .DataSources.Clear()
                .ReportPath = Report
            End With
            If ParámetrosDefinidos = True AndAlso varTipoReporte = "CONTRA RECIBOS" Then
                ' The report path must already be set, because SetParameters validates against the
                ' parameters that the loaded report defines.
                Dim parametros(0) As Microsoft.Reporting.WinForms.ReportParameter
                parametros(0) = New Microsoft.Reporting.WinForms.ReportParameter("MonedaTexto", MonedaTexto)
                Me.RPVDatos.LocalReport.SetParameters(parametros)
            End If

            ' Each name must match a dataset declared in its .rdlc file; both payable-list types
            ' share DsPorPagar because they use the same report file.
            Select Case varTipoReporte
                Case "CONTRA RECIBOS"
                    ' Tables(0) exists here because every accepted report type ran a query into
                    ' ds.
                    rptDataSource = New Microsoft.Reporting.WinForms.ReportDataSource("DsCxP", ds.Tables(0))
                Case "POR PAGAR LIST"
                    rptDataSource = New Microsoft.Reporting.WinForms.ReportDataSource("DsPorPagar", ds.Tables(0))
                Case "DOCS A PAGAR"
                    rptDataSource = New Microsoft.Reporting.WinForms.ReportDataSource("DsPorPagar", ds.Tables(0))
                Case "EGRESOS-DEPTO"
                    rptDataSource = New Microsoft.Reporting.WinForms.ReportDataSource("DsEgresosDep", ds.Tables(0))
                Case ""

            End Select
            If rptDataSource IsNot Nothing Then RPVDatos.LocalReport.DataSources.Add(rptDataSource)
            If rptDataSource_Sub1 IsNot Nothing Then RPVDatos.LocalReport.DataSources.Add(rptDataSource_Sub1)
            If rptDataSource_Sub2 IsNot Nothing Then RPVDatos.LocalReport.DataSources.Add(rptDataSource_Sub2)

            RPVDatos.SetDisplayMode(Microsoft.Reporting.WinForms.DisplayMode.PrintLayout)
            Me.RPVDatos.RefreshReport()

        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Hold the window's position and size from before maximizing, so the next double-click can
    ''' restore them.
    ''' </summary>
    Dim lx As Integer, ly As Integer
    Dim sw As Integer, sh As Integer
    Dim VarVentanaEstatus As Boolean
    ''' <summary>
    ''' Toggles between filling the primary screen's working area and the saved bounds.
    ''' VarVentanaEstatus records which state is current.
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
            Me.Size = New Size(sw, sh)
            Me.Location = New Point(lx, ly)
            VarVentanaEstatus = False
        End If
    End Sub
    ''' <summary>
    ''' Renders whatever report is currently loaded, so it must run after the Load handler has bound
    ''' one. The PDF bytes are written to a fixed folder, named CR- plus FrmContraRec's NoDoc text.
    ''' FileMode.Create overwrites an existing file of that name.
    ''' </summary>
    Sub CreaPDFContraRec()
        Dim bytes As Byte() = RPVDatos.LocalReport.Render("PDF")
        Dim saveDialog As New SaveFileDialog()
        saveDialog.Filter = "PDF files (.pdf)|*.pdf"
        saveDialog.FilterIndex = 2
        saveDialog.RestoreDirectory = True
        Dim fs As New IO.FileStream("C:\LORDEREL\PDFs\CR-" & FrmContraRec.NoDoc.Text & ".pdf", IO.FileMode.Create)
        fs.Write(bytes, 0, bytes.Length)
        fs.Close()
    End Sub

End Class
