Imports System.Data.SqlClient
Imports System.IO
Imports Microsoft.Reporting.WinForms

Public Class FrmRepUniVCom
    Private Declare Sub ReleaseCapture Lib "user32.Dll" ()
    Private Declare Sub SendMessage Lib "user32.Dll" (ByVal hWnd As IntPtr, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As Integer)
    ''' <summary>
    ''' lx, ly, sw and sh hold the window's position and size from before it was maximized, and
    ''' PanelBarraTitulo_DoubleClick uses them to restore it.
    ''' </summary>
    Dim lx As Integer, ly As Integer
    Dim sw As Integer, sh As Integer
    ''' <summary>
    ''' True while the window fills the working area.
    ''' </summary>
    Dim VarVentanaEstatus As Boolean

    Private Sub btnCerrar_Click(sender As Object, e As EventArgs) Handles btnCerrar.Click
        Me.Close()
    End Sub
    Private Sub lblEncabezado_MouseMove(sender As Object, e As MouseEventArgs) Handles lblEncabezado.MouseMove
        If e.Button <> MouseButtons.Left Then Exit Sub
        ReleaseCapture()
        SendMessage(Me.Handle, &H112, &HF012, 0)
    End Sub
    Private Sub PanelBarraTitulo_MouseMove(sender As Object, e As MouseEventArgs) Handles PanelBarraTitulo.MouseMove
        If e.Button <> MouseButtons.Left Then Exit Sub
        ReleaseCapture()
        SendMessage(Me.Handle, &H112, &HF012, 0)
    End Sub
    ''' <summary>
    ''' varTipoReporte chooses both the queries and the .rdlc file. For example, "COTIZACION" loads
    ''' DsReq and DsReqDet like "REQUISICION", adds DsProveedor, and then replaces the path with
    ''' RptCotizacion.
    ''' </summary>
    Private Sub FrmRepUniVCom_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            ' Cada DataSet del reporte (por su nombre en el .rdlc) con la tabla que lo llena.
            Dim Tablas As New Dictionary(Of String, DataTable)
            Dim Report As String = ""

            Select Case varTipoReporte
                Case "REQUISICION", "COTIZACION"
                    Tablas("DsReq") = Consulta("SELECT * FROM Req WHERE NoReq=@NoReq", "@NoReq", GlobalVariables.NoReq)
                    Tablas("DsReqDet") = Consulta("SELECT * FROM ReqDet WHERE NoReq=@NoReq ORDER BY Linea", "@NoReq", GlobalVariables.NoReq)
                    Report = "Compras\RptRequisicion.rdlc"
                    If varTipoReporte = "COTIZACION" Then
                        ' The supplier is found by matching Req.Proveedor against
                        ' Proveedores.RazonSoc, so a requisition whose supplier name has no exact
                        ' match gives an empty DsProveedor.
                        Tablas("DsProveedor") = Consulta("SELECT Proveedores.* FROM Proveedores INNER JOIN Req ON Req.Proveedor=Proveedores.RazonSoc WHERE Req.NoReq=@NoReq", "@NoReq", GlobalVariables.NoReq)
                        Report = "Compras\RptCotizacion.rdlc"
                    End If

                Case "ORDEN DE COMPRA"
                    Tablas("DsPedido") = Consulta("SELECT * FROM Pedidos WHERE NoPedido=@NoPedido", "@NoPedido", NoOCP)
                    Tablas("DsPedidoDet") = Consulta("SELECT * FROM PedidosDet WHERE NoPedido=@NoPedido ORDER BY Linea", "@NoPedido", NoOCP)
                    Tablas("DsComprador") = Consulta("SELECT * FROM Compradores WHERE Comprador=@Comprador", "@Comprador", VarComprador)
                    ' Only the exact value "USA" picks the US layout. Any other value, including
                    ' an empty one, gets the Mexico layout.
                    Report = If(VarFormatoReporte = "USA", "Compras\RptOCUSA.rdlc", "Compras\RptOCMexico.rdlc")

                Case Else
                    MessageBox.Show("Tipo de reporte no válido.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ' Returns before the viewer is set up, so the viewer stays empty.
                    Return
            End Select

            With RPVDatos.LocalReport
                ' Clearing first drops data sources left from an earlier report on this viewer.
                .DataSources.Clear()
                .ReportPath = Report
                For Each t In Tablas
                    .DataSources.Add(New ReportDataSource(t.Key, t.Value))
                Next
            End With
            RPVDatos.SetDisplayMode(DisplayMode.PrintLayout)
            RPVDatos.RefreshReport()

        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Runs a query with a single named parameter. Fill opens and closes the connection itself, so
    ''' the connection is not opened here.
    ''' </summary>
    Private Function Consulta(Sql As String, Parametro As String, Valor As Object) As DataTable
        Dim Tabla As New DataTable
        Using cn As New SqlConnection(cstring), da As New SqlDataAdapter(Sql, cn)
            da.SelectCommand.Parameters.AddWithValue(Parametro, Valor)
            da.Fill(Tabla)
        End Using
        Return Tabla
    End Function
    ''' <summary>
    ''' The first double-click saves the current bounds and fills the primary screen's working area.
    ''' The next one restores those bounds. For example, a 900×600 window at (100,50) grows to the
    ''' working area and then returns to 900×600 at (100,50).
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
    ' Los PDFs llevan el nombre que adjuntan FrmRequisicion y frmPedidos en el correo.
    Public Sub CreaPDFReq()
        ' Renders whatever report the viewer currently holds, so Load must have run with the
        ' matching varTipoReporte. WriteAllBytes overwrites an existing file of the same name and
        ' throws if the folder does not exist.
        File.WriteAllBytes("C:\LORDEREL\PDFs\Requisición-" & GlobalVariables.NoReq & ".pdf", RPVDatos.LocalReport.Render("PDF"))
    End Sub

    Public Sub CreaPDFSolCotizacion()
        File.WriteAllBytes("C:\LORDEREL\PDFs\Solicitud-" & GlobalVariables.NoReq & ".pdf", RPVDatos.LocalReport.Render("PDF"))
    End Sub

    Public Sub CreaPDFOC()
        ' Only the supplier's first word is used. For example, NoOCP 123 and VarNombreProv
        ' "Proveedor Norte" give "OrdenC-123Proveedor.pdf".
        File.WriteAllBytes("C:\LORDEREL\PDFs\OrdenC-" & NoOCP & VarNombreProv.Split(" "c)(0) & ".pdf", RPVDatos.LocalReport.Render("PDF"))
    End Sub

End Class
