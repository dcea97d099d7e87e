Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports System.IO
Imports System.Runtime.InteropServices
Imports Microsoft.Reporting.WinForms

Public Class frmRepUniVMan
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
    Private Sub frmRepUniVMan_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Dim oConn = New SqlConnection(cstring)
            Dim sqlDsPrLine As New DataSet
            Dim sqlDsDetalle As New DataSet
            Dim sqlDsOC As New DataSet
            Dim sqlQueryPrLine As String = ""
            Dim sqlQueryDetalle As String = ""
            Dim sqlQueryOC As String = ""
            Dim varRutaReporte As String = ""
            Dim dsPrLine As ReportDataSource = Nothing
            Dim dsDetalle As ReportDataSource = Nothing
            Dim dsOC As ReportDataSource = Nothing
            Dim OpConParam As Boolean = False
            Select Case varTipoReporte

                Case "SKU"
                    'Se llena el DS Detalle
                    sqlQueryPrLine = "SELECT * FROM SKUMaster " & "WHERE NoReg=" & NoRegSKU
                    sqlQueryDetalle = "SELECT * FROM SKUDetalle " & "WHERE NoRegSKU=" & NoRegSKU
                    varRutaReporte = "Manufactura\RptSKU.rdlc"

                Case "OC", "SECUENCIAOPLIST"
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
            If sqlQueryPrLine <> "" Then
                Dim SqlDrp As New SqlDataAdapter(New SqlCommand(sqlQueryPrLine, oConn))
                SqlDrp.Fill(sqlDsPrLine)

            End If

            'Lleno el DataSet del SubReporte, si es que en el SWITCH se regreso un query para el sub reporte
            If sqlQueryDetalle <> "" Then
                Dim SqlDrp2 As New SqlDataAdapter(New SqlCommand(sqlQueryDetalle, oConn))
                SqlDrp2.Fill(sqlDsDetalle)

            End If

            If sqlQueryOC <> "" Then
                Dim SqlDrp3 As New SqlDataAdapter(New SqlCommand(sqlQueryOC, oConn))
                SqlDrp3.Fill(sqlDsOC)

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

                'Primero Creamos un DataSource para llenar el reporte principal
                'Este ds usa el objeto creado en la primera parte del subprocedimiento
                Select Case varTipoReporte
                    Case "SKU"
                        dsPrLine = New ReportDataSource("DsSKUMaster", sqlDsPrLine.Tables(0))
                        dsDetalle = New ReportDataSource("DsSKUDetalle", sqlDsDetalle.Tables(0))

                    Case "OC", "SECUENCIAOPLIST"
                End Select
                '----------------------------------------------------------------------------------

                'Se agrega el DataSource al reporte (Al reporte en general, no al subreporte)
                If Not IsNothing(dsPrLine) Then RPVDatos.LocalReport.DataSources.Add(dsPrLine)

                'Ahora se agrega el DataSource del SubReporte
                If Not IsNothing(dsDetalle) Then RPVDatos.LocalReport.DataSources.Add(dsDetalle)
                If Not IsNothing(dsOC) Then RPVDatos.LocalReport.DataSources.Add(dsOC)

                'Al terminar de crear los Objetos y Reporte template se carga el reporte
                RPVDatos.SetDisplayMode(Microsoft.Reporting.WinForms.DisplayMode.PrintLayout)
                RPVDatos.RefreshReport()

            End With
            'Catch de errores para detectarlos o saber porque no se cargo el reporte
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Error)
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
    Public Sub CreaPDFSKU()
        ' Renderizar el reporte a PDF
        Dim bytes As Byte() = RPVDatos.LocalReport.Render("PDF")

        ' Crear un SaveFileDialog
        Dim SaveFileDialog1 As New SaveFileDialog()

        ' Configurar el SaveFileDialog
        SaveFileDialog1.Filter = "PDF files (.pdf)|*.pdf"
        SaveFileDialog1.FilterIndex = 2
        SaveFileDialog1.RestoreDirectory = True

        ' Crear un FileStream para guardar el archivo PDF
        Dim fs As New FileStream("C:\LANSANOR-ERP\PDFs\SKU-" & FrmSKUs.NoSKU.Text & ".pdf", FileMode.Create)

        ' Escribir los bytes al archivo
        fs.Write(bytes, 0, bytes.Length)

        ' Cerrar el FileStream
        fs.Close()
    End Sub
End Class
