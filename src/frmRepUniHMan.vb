Imports System.Data.SqlClient
Imports System.Runtime.InteropServices
Imports Microsoft.Reporting.WinForms

Public Class frmRepUniHMan
    Private lx As Integer
    Private ly As Integer
    Private sw As Integer
    Private sh As Integer
    Private VarVentanaEstatus As Boolean

    '------------------------------------------------------------------------------------------------------
    'DllImport: para poder mover el Formulario por el panel superior o la etiqueta
    <System.Runtime.InteropServices.DllImport("user32.Dll", EntryPoint:="ReleaseCapture")>
    Private Shared Sub ReleaseCapture()
    End Sub

    <System.Runtime.InteropServices.DllImport("user32.Dll", EntryPoint:="SendMessage")>
    Private Shared Sub SendMessage(hWnd As IntPtr, wMsg As Integer, wParam As Integer, lParam As Integer)
    End Sub

    Private Sub btnCerrar_Click(sender As Object, e As EventArgs) Handles btnCerrar.Click
        Me.Close()
    End Sub

    Private Sub lblEncabezado_MouseMove(sender As Object, e As MouseEventArgs) Handles lblEncabezado.MouseMove
        If e.Button <> MouseButtons.Left Then Exit Sub
        ReleaseCapture()
        SendMessage(Me.Handle, 274, 61458, 0)
    End Sub
    Private Sub PanelBarraTitulo_MouseMove(sender As Object, e As MouseEventArgs) Handles PanelBarraTitulo.MouseMove
        If e.Button <> MouseButtons.Left Then Exit Sub
        ReleaseCapture()
        SendMessage(Me.Handle, 274, 61458, 0)
    End Sub
    Private Sub frmRepUniHMan_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Dim oConn = New SqlConnection(cstring)
            Dim SqlDs As New DataSet
            Dim SqlDs2 As New DataSet
            Dim sqlQuery As String = ""
            Dim sqlQuery2 As String = ""
            Dim varRutaReporte As String = ""
            Dim ds1 As ReportDataSource = Nothing
            Dim ds2 As ReportDataSource = Nothing
            Dim OpConParam As Boolean = False
            Select Case varTipoReporte
                Case "SKU-LIST"
                    sqlQuery = "SELECT TOP 50 Id, NoReg, Fecha, FechaEnt, Cliente, Responsable, Requisitor, Proyecto, " +
                               "NoCotizacion, NoOrdenC, NoSKU, EstatusSKU, TipoSKU, PrcIns, PrcMaq, MonedaSKU, " +
                               "Aplicacion, Presupuesto, Utilizado, Disponible, NoFactura, FechaFac from SKUMaster " +
                               "where " + varCriterioConsulta + "ORDER BY NoReg desc"
                    varRutaReporte = "Manufactura\RptSKUList.rdlc"
                Case "Clientes"
                    Select Case varReporteConsulta
                        Case 0
                            sqlQuery = "SELECT * FROM Clientes ORDER BY Id"
                        Case 1
                            sqlQuery = "SELECT * FROM Clientes WHERE " & varCriterioConsulta & " ORDER BY Id"
                    End Select
                    varRutaReporte = "Manufactura\RptClientesList.rdlc"
                Case Else
                    MessageBox.Show("Tipo de reporte no válido.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return
            End Select
            '-----------------------------------------------------------------------------------
            'Si tengo un reporte que usa una consulta simple
            'Los reportes que requieren consultas combinadas deberan tener los SELECT completos
            '------------------------------------------------------------------------------------------------------------------

            'Ejecuto las consultas para llenar los DataSets a partir de las Querys obtenidas del SWITCH
            oConn.Open()
            Try

            'Lleno el DataSet Principal con el SELECT principal que obtuve en el SWITCH
            If sqlQuery <> "" Then
                Dim SqlDrp As New SqlDataAdapter(New SqlCommand(sqlQuery, oConn))
                SqlDrp.Fill(SqlDs)

            End If

            'Lleno el DataSet del SubReporte, si es que en el SWITCH se regreso un query para el sub reporte
            If sqlQuery2 <> "" Then
                Dim SqlDrp2 As New SqlDataAdapter(New SqlCommand(sqlQuery2, oConn))
                SqlDrp2.Fill(SqlDs2)

            End If


            Finally
                oConn.Close()
            End Try

            'SE GENERA EL REPORTE
            With RPVDatos.LocalReport
                .DataSources.Clear()
                .ReportPath = varRutaReporte
                'Ya que se tiene la RutaReporte que se obtuvo en el SWITCH Se asigna como directorio de reporte
                '------------------------------------------------------------------------------------------------------

                'Asignando Parámetros
                'Recordemos que los parametros son requeridos cuando se manden a 
                'llamar los reportes DINAMICAMENTE, es decir, cuando se cargan
                'en algun PNL, o en otra ventana y como si fuera NestedReport
                '------------------------------------------------------------------------------------------------------


                'Verificar si el reporte usa parámetros
                If OpConParam <> False Then
                    If varTipoReporte = "AQUI EL REPORTE QUE LLEVA PARAMETROS" Then
                    End If
                End If

                '--------------------------------------------------------------------------------------------------------
                'Primero Creamos un DataSource para llenar el reporte principal
                'Este ds usa el objeto creado en la primera parte del subprocedimiento
                Select Case varTipoReporte
                    Case "SKU-LIST"
                        ds1 = New ReportDataSource("DsSKU", SqlDs.Tables(0))
                    Case "Clientes"
                        ds1 = New ReportDataSource("DsClientes", SqlDs.Tables(0))
                End Select
                '----------------------------------------------------------------------------------

                'Se agrega el DataSource al reporte (Al reporte en general, no al subreporte)
                If Not IsNothing(ds1) Then RPVDatos.LocalReport.DataSources.Add(ds1)

                'Ahora se agrega el DataSource del SubReporte (ds2)
                If Not IsNothing(ds2) Then RPVDatos.LocalReport.DataSources.Add(ds2)

                'Al terminar de crear los Objetos y Reporte template se carga el reporte
                RPVDatos.SetDisplayMode(Microsoft.Reporting.WinForms.DisplayMode.PrintLayout)
                RPVDatos.RefreshReport()

            End With
            'Catch de errores para detectarlos o saber porque no se cargo el reporte
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub
    Private Sub PanelBarraTitulo_DoubleClick(sender As Object, e As EventArgs) Handles PanelBarraTitulo.DoubleClick
        'Para ventanas First Hierarchv Sólo necesita esta rutina para maximizar y minimizar.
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
End Class
