' Lets the user pick a signature image, preview it in Foto, reset it to a placeholder, or write it
' to the Firma column of the Compradores row whose ID is VarID. Label1 and Panel2 also work as
' drag handles for moving the window. The database holds only what the save button sends, so
' Foto's current image is the state that links picking, clearing and saving.
Imports System.Runtime.InteropServices
Imports System.IO
Imports System.Data.SqlClient
Public Class FrmFirmaBuyers
    <DllImport("user32.Dll", EntryPoint:="ReleaseCapture")>
    Private Shared Sub ReleaseCapture()
    End Sub
    <DllImport("user32.Dll", EntryPoint:="SendMessage")>
    Private Shared Sub SendMessage(ByVal hWnd As IntPtr, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As Integer)
    End Sub
    ''' <summary>
    ''' Releasing the mouse capture and then sending WM_SYSCOMMAND (&amp;H112) with &amp;HF012 hands
    ''' the drag to Windows, so the form moves with the mouse while the left button is held.
    ''' </summary>
    Private Sub Label1_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Label1.MouseMove
        If e.Button <> MouseButtons.Left Then Exit Sub
        ReleaseCapture()
        SendMessage(Me.Handle, &H112, &HF012, 0)
    End Sub
    Private Sub Panel2_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panel2.MouseMove
        If e.Button <> MouseButtons.Left Then Exit Sub
        ReleaseCapture()
        SendMessage(Me.Handle, &H112, &HF012, 0)
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
    Private Sub btnBuscImg_Click(sender As Object, e As EventArgs) Handles btnBuscImg.Click
        If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' The file is read into memory so it is not kept locked while the image is in use.
            Dim anterior As Image = Foto.Image
            Foto.Image = Image.FromStream(New MemoryStream(File.ReadAllBytes(OpenFileDialog1.FileName)))
            ' The old image is disposed only once the new one is displayed, which frees its memory
            ' without ever leaving Foto pointing at a disposed image.
            If anterior IsNot Nothing Then anterior.Dispose()
            Foto.SizeMode = PictureBoxSizeMode.Zoom
        End If
    End Sub

    Private Sub btnGuardarImg_Click(sender As Object, e As EventArgs) Handles btnGuardarImg.Click
        ' Any failure, including Foto having no image, is caught here and shown in full in a
        ' message box.
        Try
            Dim stream As New IO.MemoryStream()
            Foto.Image.Save(stream, Foto.Image.RawFormat)
            Using cn As New SqlConnection
            Dim sql As String
            cn.ConnectionString = cstring
            sql = "UPDATE Compradores SET Firma=@Foto WHERE ID=@ID"
            Dim com As New SqlCommand(sql, cn)
            Dim p1 As New SqlParameter("Foto", SqlDbType.Image)
            Dim mstream As New MemoryStream()
            ' The image is re-encoded as JPEG, so the stored bytes are JPEG whatever format the
            ' picked file had.
            Me.Foto.Image.Save(mstream, System.Drawing.Imaging.ImageFormat.Jpeg)
            p1.SqlValue = mstream.ToArray()
            com.Parameters.Add(p1)
            com.Parameters.AddWithValue("@ID", VarID)
            cn.Open()
            com.ExecuteNonQuery()
            cn.Close()
            End Using
            MsgBox("Firma registrada con éxito.", vbInformation)
        Catch ex As Exception
            MsgBox(ex.ToString, vbInformation)
        End Try
    End Sub

    ''' <summary>
    ''' Only the display changes here, so saving afterwards writes this placeholder as the
    ''' signature.
    ''' </summary>
    Private Sub btnQuitarImg_Click(sender As Object, e As EventArgs) Handles btnQuitarImg.Click
        Foto.Image = My.Resources.sin_fotos
    End Sub
End Class
