Imports System.Data.SqlClient
Imports System.Runtime.InteropServices

Public Class FrmPedidosHisto

    Dim PassReg As Boolean

    <DllImport("user32.Dll", EntryPoint:="ReleaseCapture")>
    Private Shared Sub ReleaseCapture()
    End Sub

    <DllImport("user32.Dll", EntryPoint:="SendMessage")>
    Private Shared Sub SendMessage(ByVal hWnd As IntPtr, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As Integer)
    End Sub

    ''' <summary>
    ''' Releasing mouse capture and sending the system move command lets this borderless form be
    ''' dragged by its title bar or the label over it.
    ''' </summary>
    Private Sub PanelBarraTitulo_MouseMove(sender As Object, e As MouseEventArgs) Handles PanelBarraTitulo.MouseMove, lblEmpresa.MouseMove
        If e.Button <> MouseButtons.Left Then Exit Sub
        ReleaseCapture()
        SendMessage(Me.Handle, &H112&, &HF012&, 0)
    End Sub

    Private Sub btnCerrar_Click(sender As Object, e As EventArgs) Handles btnCerrar.Click
        Me.Close()
    End Sub

    Private Sub btnMinimizar_Click(sender As Object, e As EventArgs) Handles btnMinimizar.Click
        Me.WindowState = FormWindowState.Minimized
    End Sub

    Private Sub FrmPedidosHisto_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        CargarDGV()
    End Sub

    ''' <summary>
    ''' The 50 highest NoPedido, newest first. IdReg stays in the data but is hidden;
    ''' AbrirFormDatos passes it to frmPedidos.
    ''' </summary>
    Sub CargarDGV()
        Dim strSQL As String = "SELECT TOP 50 IdReg, NoPedido, Fecha, FechaEnt, Proveedor, NoReq, NoSKU, ClienteSKU, Estatus, Moneda, Total FROM Pedidos ORDER BY NoPedido DESC"
        Try
            Using conn As New SqlConnection(cstring), sDat As New SqlDataAdapter(strSQL, conn)
                Dim sDt As New DataSet
                sDat.Fill(sDt)
                DGVDatos.DataSource = sDt.Tables(0)
            End Using
            FormatoFilas()
        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Information)
        End Try
    End Sub

    Sub FormatoFilas()
        With DGVDatos
            .Columns("IdReg").Visible = False
            .Columns("NoPedido").HeaderText = "No. OC"
            .Columns("NoPedido").Width = 70
            .Columns("NoPedido").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns("Fecha").Width = 80
            .Columns("FechaEnt").HeaderText = "Fecha Ent."
            .Columns("FechaEnt").Width = 80
            .Columns("Proveedor").Width = 260
            .Columns("NoReq").HeaderText = "Requisiciones"
            .Columns("NoReq").Width = 100
            .Columns("NoSKU").HeaderText = "No. SKU"
            .Columns("NoSKU").Width = 90
            .Columns("ClienteSKU").HeaderText = "Cliente SKU"
            .Columns("ClienteSKU").Width = 180
            .Columns("Estatus").Width = 120
            .Columns("Moneda").HeaderText = "Móneda"
            .Columns("Moneda").Width = 100
            .Columns("Total").DefaultCellStyle.Format = "C2"
            .Columns("Total").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns("Total").Width = 90
        End With
    End Sub

    Private Sub DGVDatos_CellContentDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGVDatos.CellContentDoubleClick
        AbrirFormDatos()
    End Sub

    Private Sub btnEditar_Click(sender As Object, e As EventArgs) Handles btnEditar.Click
        AbrirFormDatos()
    End Sub

    Sub AbrirFormDatos()
        If DGVDatos.CurrentRow Is Nothing Then Exit Sub
        If frmPedidos.save = True Then
            MsgBox("Atención! Hay una Orden de Compra en proceso, Guarda o Cancela para continuar.", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' Once the key is accepted, later opens from this list skip FrmAcceso while it lives.
        If PassReg = False Then
            VarOpcion = "Orden de Compra"
            FrmAcceso.ShowDialog()
        Else
            VarClaveOK = True
        End If

        If VarClaveOK = True Then
            PassReg = True
            ' An open frmPedidos is closed first so that Show creates it again and its Load reads
            ' the flag, instead of only bringing the existing window forward.
            If CheckForm(frmPedidos) = True Then
                frmPedidos.Close()
            End If
            OCPFromHist = True
            NoOCP = CInt(DGVDatos.CurrentRow.Cells("IdReg").Value)
            frmPedidos.Show()
            FrmMain.BtnOCProv.BackColor = Color.Goldenrod
        Else
            MsgBox("Contraseña incorrecta o usuario no autorizado.", MsgBoxStyle.Information, "Mensaje del Sistema")
        End If
    End Sub

End Class
