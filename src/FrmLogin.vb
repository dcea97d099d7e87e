Imports System.Data.SqlClient
''' <summary>
''' Signs a user in by matching the typed user name and password against the Usuarios table. On a
''' match it copies the row into shared variables and FrmMain's labels, shows FrmMain and hides this
''' form. On load it decrypts the stored connection setting and shows its first segment. The login
''' button first awaits an exchange-rate update, whose failure only shows a message, and then runs
''' Acceso. Four MouseMove handlers repeat the same capture-release and message pair against the
''' form's handle, so a change to one should be made in all.
''' </summary>
Public Class FrmLogin
    Private Declare Auto Sub ReleaseCapture Lib "user32.Dll" ()
    Private Declare Auto Sub SendMessage Lib "user32.Dll" (ByVal hWnd As IntPtr, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As Integer)

    Private Sub btnCerrar_Click(sender As Object, e As EventArgs) Handles btnCerrar.Click
        Me.Close()
    End Sub

    Private Sub FrmLogin_MouseMove(sender As Object, e As MouseEventArgs) Handles Me.MouseMove
        ' Only a held left button goes on; plain hovering returns at once.
        If e.Button <> MouseButtons.Left Then Exit Sub
        ReleaseCapture()
        ' The message goes to the form's Handle, not the control's, so the same call in the other
        ' handlers acts on the whole window.
        SendMessage(Handle, &H112&, &HF012&, 0)
    End Sub

    Private Sub TitleBar_MouseMove(sender As Object, e As MouseEventArgs) Handles TitleBar.MouseMove
        If e.Button <> MouseButtons.Left Then Exit Sub
        ReleaseCapture()
        SendMessage(Handle, &H112&, &HF012&, 0)
    End Sub

    Private Sub Label5_MouseMove(sender As Object, e As MouseEventArgs) Handles Label5.MouseMove
        If e.Button <> MouseButtons.Left Then Exit Sub
        ReleaseCapture()
        SendMessage(Handle, &H112&, &HF012&, 0)
    End Sub

    Private Sub PictureBox2_MouseMove(sender As Object, e As MouseEventArgs) Handles PictureBox2.MouseMove
        If e.Button <> MouseButtons.Left Then Exit Sub
        ReleaseCapture()
        SendMessage(Handle, &H112&, &HF012&, 0)
    End Sub


    Private Sub txtUsuario_Click(sender As Object, e As EventArgs) Handles txtUsuario.Click
        ' Each click clears the field, including text already typed.
        txtUsuario.Text = ""
        txtUsuario.Focus()
    End Sub

    Private Sub txtPassword_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPassword.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter in the password box takes the same path as the button, exchange-rate update
            ' included.
            btnLogin.PerformClick()

        End If
    End Sub

    Private Sub txtPassword_Click(sender As Object, e As EventArgs) Handles txtPassword.Click
        txtPassword.Text = ""
        txtPassword.Focus()
    End Sub

    Sub Acceso()

        Dim cn As New SqlConnection(cstring)
        Dim SEC As SqlCommand = Nothing
        Dim dr As SqlDataReader = Nothing

        ' The COLLATE clauses make both comparisons case-sensitive, and the typed text reaches the
        ' query only as parameters.
        Dim query As String = "select * from Usuarios where usuario=@usuario COLLATE SQL_Latin1_General_CP1_CS_AS and  password=@password COLLATE SQL_Latin1_General_CP1_CS_AS"
        Try
            SEC = New SqlCommand(query, cn)
            SEC.Parameters.AddWithValue("@usuario", txtUsuario.Text)
            SEC.Parameters.AddWithValue("@password", txtPassword.Text)
            cn.Open()
            dr = SEC.ExecuteReader
            If dr.HasRows Then
                ' Only the first matching row is read; any further matches are ignored.
                dr.Read()
                VarUsuario = dr("usuario")
                VarNivel = dr("nivel")
                VarEmail = dr("Email")
                VarNombreUsuario = dr("Nombre")
                VarSession = True
                FrmMain.lblUsuario.Text = VarUsuario
                FrmMain.lblNivel.Text = VarNivel
                FrmMain.lblMail.Text = VarEmail

                FrmMain.Show()

                ' Hiding rather than closing keeps this form's instance in place.
                Me.Hide()
            Else
                MsgBox("Usuario o Contraseña Inválidos.", MsgBoxStyle.Information, "Mensaje del Sistema")
            End If

        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical)
        Finally
            ' If the failure came before the reader or command was set, they are still Nothing,
            ' hence the checks.
            If dr IsNot Nothing Then dr.Close()
            If SEC IsNot Nothing Then SEC.Dispose()
            cn.Close()
        End Try

    End Sub

    Private Sub PictureBox2_DoubleClick(sender As Object, e As EventArgs) Handles PictureBox2.DoubleClick
        varConfig = True
        frmAccesoConfig.ShowDialog()

    End Sub

    Private Sub FrmLogin_Load(sender As Object, e As EventArgs) Handles Me.Load
        DobleClicMono.Unir()
        Dim sRegistro As String
        Dim datoRegistro() As String
        Dim serv As String

        sRegistro = My.Settings.ConnString
        ' Element 0 feeds both varServidorBD and the Servidor box, so the decrypted text must
        ' yield at least one segment. For example, "Data Source=X;Initial Catalog=Y" puts "Data
        ' Source=X" in the box.
        datoRegistro = Desencriptar(sRegistro).Split(";"c)


        serv = Replace(Replace(datoRegistro(0), "Data Source=", ""), "\SQLEXPRESS", "")
        varServidorBD = datoRegistro(0)
        Servidor.Text = datoRegistro(0)

    End Sub

    Private Async Sub btnLogin_Click(sender As Object, e As EventArgs) Handles btnLogin.Click
        Try

            ' The update is awaited before Acceso runs, and a failure here does not block sign-in.
            Await ObtieneTCDOF.ActualizarTipoCambioHoy()
        Catch ex As Exception
            MessageBox.Show("Error obteniendo tipo de cambio: " & ex.Message)

        End Try

        Acceso()

    End Sub

End Class
