Imports System.Data.SqlClient
Imports System.Runtime.InteropServices
''' <summary>
''' Asks for the key of the option in VarOpcion. On every showing it sets VarClaveOK to whether a
''' Claves row gives that key for the option, and varUsuarioAcceso to that row's Usuario.
''' </summary>
Public Class FrmAcceso

    ''' <summary>
    ''' ReleaseCapture and SendMessage are used together by the title-bar handler so that this
    ''' borderless dialog can be dragged.
    ''' </summary>
    <DllImport("user32.Dll")>
    Private Shared Sub ReleaseCapture()
    End Sub

    <DllImport("user32.Dll")>
    Private Shared Sub SendMessage(ByVal hWnd As IntPtr, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As Integer)
    End Sub

    ''' <summary>
    ''' Only a left-button drag moves the window. Capture is released first so that the system move
    ''' command can take over the mouse.
    ''' </summary>
    Private Sub PanelBarraTitulo_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs) Handles PanelBarraTitulo.MouseMove
        If e.Button <> MouseButtons.Left Then Exit Sub
        ReleaseCapture()
        SendMessage(Me.Handle, &H112&, &HF012&, 0)
    End Sub

    Private Sub btnLogin_Click(sender As Object, e As EventArgs) Handles btnLogin.Click
        Acceso()
    End Sub

    ''' <summary>
    ''' ExecuteScalar returns Nothing when no Claves row matches, which leaves VarClaveOK False. The
    ''' dialog closes whether or not the key matched, so callers such as the list screens read
    ''' VarClaveOK once ShowDialog returns.
    ''' </summary>
    Public Sub Acceso()
        Using Con As New SqlConnection(cstring), Cmd As New SqlCommand("SELECT TOP 1 Usuario FROM Claves WHERE Opcion = @Opcion AND Clave = @Clave", Con)
            Cmd.Parameters.AddWithValue("@Opcion", VarOpcion)
            Cmd.Parameters.AddWithValue("@Clave", txtPassword.Text)
            Con.Open()
            ' A matching row whose Usuario is NULL gives DBNull, not Nothing, so it still counts
            ' as a match and ToString yields an empty user.
            Dim Usuario = Cmd.ExecuteScalar()
            VarClaveOK = Usuario IsNot Nothing
            varUsuarioAcceso = If(VarClaveOK, Usuario.ToString(), "")
        End Using
        Me.Close()
    End Sub

    Private Sub txtPassword_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPassword.KeyDown
        ' Enter submits the key the same way the login button does.
        If e.KeyCode = Keys.Enter Then
            Acceso()
        End If
    End Sub

    Private Sub btnCerrar_Click(sender As Object, e As EventArgs) Handles btnCerrar.Click
        Me.Close()
    End Sub

    Private Sub FrmAcceso_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Both results are reset on every showing, so a key accepted earlier does not carry over
        ' into this check.
        VarClaveOK = False
        varUsuarioAcceso = ""
        lblEmpresa.Text = VarOpcion
        txtPassword.Text = ""
        txtPassword.Focus()
    End Sub

End Class
