Imports System.Data.SqlClient
Imports System.Runtime.InteropServices

''' <summary>
''' Opened by frmPedidos.btnReqs with VarNombreProv (supplier), NoOCP (order number) and VarID
''' (the order's IdReg). Lists the supplier's AUTORIZADA requisitions not yet ordered; the chosen
''' one's lines are added to the order and its number goes into frmPedidos.NoReq, which btnReqs
''' reads once this dialog closes. Req.Ordenada is set later, when the order is saved
''' (frmPedidos.MarcaRequisiciones).
''' </summary>
Public Class FrmReqsAutorizadas

    ''' <summary>
    ''' Used with SendMessage by the title-bar handler to drag this borderless dialog.
    ''' </summary>
    <DllImport("user32.Dll")>
    Private Shared Sub ReleaseCapture()
    End Sub

    <DllImport("user32.Dll")>
    Private Shared Sub SendMessage(ByVal hWnd As IntPtr, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As Integer)
    End Sub

    Private Sub PanelBarraTitulo_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs) Handles PanelBarraTitulo.MouseMove, lblEmpresa.MouseMove
        If e.Button <> MouseButtons.Left Then Exit Sub
        ReleaseCapture()
        SendMessage(Me.Handle, &H112&, &HF012&, 0)
    End Sub

    Private Sub btnCerrar_Click(sender As Object, e As EventArgs) Handles btnCerrar.Click
        Me.Close()
    End Sub

    Private Sub FrmReqsAutorizadas_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Ordenada=0 hides requisitions already placed on an order. Sorting by NoReq lists the
        ' oldest first.
        Dim strSQL As String = "SELECT NoReq, Fecha, Solicitante, Depto, NoSKU, Moneda, Total FROM Req WHERE Proveedor=@Proveedor AND Estatus=@Estatus AND Ordenada=0 ORDER BY NoReq"
        Try
            Using conn As New SqlConnection(cstring), sDat As New SqlDataAdapter(strSQL, conn)
                sDat.SelectCommand.Parameters.AddWithValue("@Proveedor", VarNombreProv)
                sDat.SelectCommand.Parameters.AddWithValue("@Estatus", "AUTORIZADA")
                Dim sDt As New DataSet
                sDat.Fill(sDt)
                DGVDatos.DataSource = sDt.Tables(0)
            End Using
            ' These column names come from the SELECT list, so renaming a column in the query
            ' means renaming it here too.
            DGVDatos.Columns("NoReq").HeaderText = "No. Req."
            DGVDatos.Columns("NoSKU").HeaderText = "No. SKU"
            DGVDatos.Columns("Total").DefaultCellStyle.Format = "C2"
        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Information)
        End Try
    End Sub

    ''' <summary>
    ''' Either a double-click or Aceptar adds the current row. Both paths go through AgregarReq,
    ''' which works from CurrentRow.
    ''' </summary>
    Private Sub DGVDatos_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGVDatos.CellDoubleClick
        AgregarReq()
    End Sub

    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        AgregarReq()
    End Sub

    ''' <summary>
    ''' All the lookups and inserts share one open connection. Nothing is written until the
    ''' requisition's number and lines have been read.
    ''' </summary>
    Sub AgregarReq()
        If DGVDatos.CurrentRow Is Nothing Then Exit Sub
        ' NoReq is read before the Try, so a value that cannot convert throws here and not in the
        ' Catch below.
        Dim NoRequi As Integer = CInt(DGVDatos.CurrentRow.Cells("NoReq").Value)
        Try
            Using conn As New SqlConnection(cstring)
                conn.Open()

                ' Each line carries the requester's mailbox, which frmPedidos.btnMailReq notifies.
                Dim cmdMail As New SqlCommand("SELECT email FROM Departamentos WHERE Nombre=@Nombre", conn)
                cmdMail.Parameters.AddWithValue("@Nombre", DGVDatos.CurrentRow.Cells("Solicitante").Value)
                ' When no Departamentos row has that name, ExecuteScalar returns Nothing, and the
                ' lines then carry an empty email.
                Dim Email = If(cmdMail.ExecuteScalar(), "")

                ' The lines are numbered after those the order already has.
                Dim cmdLinea As New SqlCommand("SELECT MAX(Linea) FROM PedidosDet WHERE IdPedido=@IdPedido", conn)
                cmdLinea.Parameters.AddWithValue("@IdPedido", VarID)
                Dim UltLinea = cmdLinea.ExecuteScalar()
                ' MAX returns NULL when the order has no lines yet, so numbering starts at 1. With
                ' a current maximum of 4, three requisition lines become 5, 6 and 7.
                Dim Linea As Integer = If(IsDBNull(UltLinea), 0, CInt(UltLinea))

                Dim Det As New DataTable
                Dim cmdDet As New SqlCommand("SELECT Codigo, Descripcion, UDM, Cantidad, Precio, Importe FROM ReqDet WHERE NoReq=@NoReq ORDER BY Linea", conn)
                cmdDet.Parameters.AddWithValue("@NoReq", NoRequi)
                ' DataTable.Load reads the reader to its end, so the insert commands below can use
                ' the same connection.
                Det.Load(cmdDet.ExecuteReader())

                ' The requisition's lines keep their ReqDet order because the query sorts them by
                ' Linea.
                For Each dr As DataRow In Det.Rows
                    Linea += 1
                    Dim cmd As New SqlCommand("INSERT INTO PedidosDet (IdPedido, NoPedido, Linea, Codigo, Descripcion, Udm, Cantidad, Precio, Importe, PorRecibir, Email) VALUES (@IdPedido, @NoPedido, @Linea, @Codigo, @Descripcion, @Udm, @Cantidad, @Precio, @Importe, @PorRecibir, @Email)", conn)
                    cmd.Parameters.AddWithValue("@IdPedido", VarID)
                    cmd.Parameters.AddWithValue("@NoPedido", NoOCP)
                    cmd.Parameters.AddWithValue("@Linea", Linea)
                    cmd.Parameters.AddWithValue("@Codigo", dr("Codigo"))
                    cmd.Parameters.AddWithValue("@Descripcion", dr("Descripcion"))
                    cmd.Parameters.AddWithValue("@Udm", dr("UDM"))
                    cmd.Parameters.AddWithValue("@Cantidad", dr("Cantidad"))
                    cmd.Parameters.AddWithValue("@Precio", dr("Precio"))
                    cmd.Parameters.AddWithValue("@Importe", dr("Importe"))
                    ' PorRecibir starts equal to the ordered quantity, as in frmPedidos.btnAddReg.
                    cmd.Parameters.AddWithValue("@PorRecibir", dr("Cantidad"))
                    cmd.Parameters.AddWithValue("@Email", Email)
                    cmd.ExecuteNonQuery()
                Next
            End Using

            ' Only this requisition's number, since btnReqs reads NoReq back with CDbl.
            frmPedidos.NoReq.Text = NoRequi
            ' Reloads frmPedidos' grid so the new lines show without reopening the order.
            frmPedidos.CargarDGVDatos()
            Me.Close()
        Catch ex As Exception
            ' On failure the dialog stays open and frmPedidos.NoReq is left unchanged.
            MsgBox(ex.ToString, MsgBoxStyle.Critical)
        End Try
    End Sub

End Class
