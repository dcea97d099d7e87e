Imports System.Data.SqlClient
Imports System.Runtime.InteropServices

''' <summary>
''' Closes the SKU shown on FrmSKUs with the invoice number and date typed here. FrmSKUs does not
''' reload after the dialog, so its status, invoice fields and button caption are set from here.
''' </summary>
Public Class FrmCloseSKU

    ''' <summary>
    ''' These imports let the title panel and the label drag this borderless dialog.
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
    ''' FrmSKUs is read through its default instance, so the SKU shown is the one open on that
    ''' screen. The invoice number is cleared and the date set to today on every showing.
    ''' </summary>
    Private Sub FrmCloseSKU_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lblSKU.Text = FrmSKUs.NoSKU.Text
        NoFactura.Text = ""
        FechaFac.Value = Date.Today
    End Sub

    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        ' A number made only of spaces counts as empty.
        If NoFactura.Text.Trim = "" Then
            MsgBox("Atención! El campo No. Factura es obligatorio.", MsgBoxStyle.Information, "Mensaje del Sistema")
            NoFactura.Focus()
            Exit Sub
        End If

        ' FechaFac is a text column; the date is stored as dd/MM/yyyy.
        Dim Fecha As String = FechaFac.Value.ToString("dd/MM/yyyy")
        Try
            ' CInt on FrmSKUs.Id.Text throws when the text is not numeric. That exception, like
            ' any database error, goes to the Catch, so nothing on FrmSKUs changes.
            Using conn As New SqlConnection(cstring), cmd As New SqlCommand("UPDATE SKUMaster SET EstatusSKU=@EstatusSKU, NoFactura=@NoFactura, FechaFac=@FechaFac WHERE Id=@Id", conn)
                cmd.Parameters.AddWithValue("@EstatusSKU", "CERRADO")
                cmd.Parameters.AddWithValue("@NoFactura", NoFactura.Text.Trim)
                cmd.Parameters.AddWithValue("@FechaFac", Fecha)
                cmd.Parameters.AddWithValue("@Id", CInt(FrmSKUs.Id.Text))
                conn.Open()
                cmd.ExecuteNonQuery()
            End Using
            ' FrmSKUs is updated only after the UPDATE has run. The same Fecha string goes to the
            ' database and to the screen, so both show the same text.
            FrmSKUs.EstatusSKU.Text = "CERRADO"
            FrmSKUs.NoFactura.Text = NoFactura.Text.Trim
            FrmSKUs.FechaFac.Text = Fecha
            ' The caption now offers the reverse action, which FrmOpenSKU sets back to "Cerrar
            ' SKU".
            FrmSKUs.btnCerrarSKU.Text = "Abrir SKU"
            Me.Close()
        Catch ex As Exception
            ' On failure the dialog stays open, so the user can correct the entry and retry.
            MsgBox(ex.ToString, MsgBoxStyle.Critical)
        End Try
    End Sub

End Class
