' Borderless password prompt that guards the configuration form. Dragging with the left button on
' the title panel or on the form body moves the window. Clicking the login button or pressing
' Enter runs Acceso. Acceso compares the text with the master password decrypted from settings
' and, on a match, opens frmConfig modally.
Imports System.Runtime.InteropServices
Public Class frmAccesoConfig

    '************* MOVIMIENTO DE FORMULARIO **************
    <DllImport("user32.Dll")> _
    Private Shared Sub ReleaseCapture()
    End Sub
    <DllImport("user32.Dll")> _
    Private Shared Sub SendMessage(ByVal hWnd As IntPtr, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As Integer)
    End Sub
    '******************

    Private Sub PanelBarraTitulo_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs) Handles PanelBarraTitulo.MouseMove
        If e.Button <> MouseButtons.Left Then Exit Sub
        ' ReleaseCapture drops the mouse capture. WM_SYSCOMMAND with &HF012 then makes Windows
        ' drag the window as if its caption were held.
        ReleaseCapture()
        SendMessage(Me.Handle, &H112&, &HF012&, 0)
    End Sub

    Private Sub frmAcceso_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs) Handles Me.MouseMove
        If e.Button <> MouseButtons.Left Then Exit Sub
        ReleaseCapture()
        SendMessage(Me.Handle, &H112&, &HF012&, 0)
    End Sub
    '************* MOVIMIENTO DE FORMULARIO **************
    Private Sub btnLogin_Click(sender As Object, e As EventArgs) Handles btnLogin.Click
        Acceso()
    End Sub

    Public Sub Acceso()
        Try
            Dim MasterPass As String = Desencriptar(My.Settings.MasterPass)

            If txtPassword.Text = MasterPass Then
                ' When varConfig is False, BtnRecepOC on FrmMain is recolored and this form closes
                ' before frmConfig opens. When True, frmConfig opens first and this form closes
                ' only after it returns.
                If GlobalVariables.varConfig = False Then
                    FrmMain.BtnRecepOC.BackColor = Color.FromArgb(245, 97, 27)
                    Me.Close()
                    frmConfig.ShowDialog()
                ElseIf GlobalVariables.varConfig = True Then
                    frmConfig.ShowDialog()
                    Me.Close()
                End If

            Else
                MsgBox("Usuario o Contraseña Inválidos.", vbInformation, "Mensaje del Sistema")
                Exit Sub
            End If

        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical)
        End Try
    End Sub

    Private Sub txtPassword_Click(sender As Object, e As EventArgs) Handles txtPassword.Click
        ' A click clears the box, so it discards whatever was typed.
        txtPassword.Text = ""
        txtPassword.Focus()
    End Sub

    Private Sub txtPassword_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPassword.KeyDown
        If e.KeyCode = Keys.Enter Then
            Acceso()
        End If
    End Sub

    Private Sub btnCerrar_Click(sender As Object, e As EventArgs) Handles btnCerrar.Click
        Me.Dispose()
    End Sub

    Private Sub frmAccesoConfig_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        txtPassword.Text = ""
        txtPassword.Focus()
    End Sub

End Class
