Imports System.Data.SqlClient
Imports System.Runtime.InteropServices

''' <summary>
''' Reopens the closed SKU shown on FrmSKUs. FrmSKUs does not reload after the dialog, so its
''' status and button caption are set from here. The invoice number and date are kept.
''' </summary>
Public Class FrmOpenSKU

    ''' <summary>
    ''' Used with ReleaseCapture by the title-bar handler to drag this borderless dialog.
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

    ''' <summary>
    ''' Shows the SKU open on FrmSKUs, read through that form's default instance.
    ''' </summary>
    Private Sub FrmOpenSKU_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lblSKU.Text = FrmSKUs.NoSKU.Text
    End Sub

    ''' <summary>
    ''' Only EstatusSKU is written. NoFactura and FechaFac stay in the row and on FrmSKUs, so
    ''' closing the SKU again overwrites them.
    ''' </summary>
    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        Try
            Using conn As New SqlConnection(cstring), cmd As New SqlCommand("UPDATE SKUMaster SET EstatusSKU=@EstatusSKU WHERE Id=@Id", conn)
                cmd.Parameters.AddWithValue("@EstatusSKU", "ABIERTO")
                cmd.Parameters.AddWithValue("@Id", CInt(FrmSKUs.Id.Text))
                conn.Open()
                cmd.ExecuteNonQuery()
            End Using
            ' Set only after the UPDATE succeeds. An exception skips these lines and leaves the
            ' dialog open.
            FrmSKUs.EstatusSKU.Text = "ABIERTO"
            FrmSKUs.btnCerrarSKU.Text = "Cerrar SKU"
            Me.Close()
        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical)
        End Try
    End Sub

End Class
