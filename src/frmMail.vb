Imports System.Net.Mail
Public Class frmMail

    Private Sub btnEnviar_Click(sender As Object, e As EventArgs) Handles btnEnviar.Click
        If EnviarCorreo(Para.Text, Asunto.Text, Mensaje.Text, Adjunto1.Text) Then Me.Close()
    End Sub

    Private Sub btnCerrar_Click(sender As Object, e As EventArgs) Handles btnCerrar.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Sends the mail from the logged-in user's VarEmail through the SMTP server of My.Settings to
    ''' every address of the comma-separated Para (empty entries skipped), with Adjunto attached
    ''' when given. VarEmailEstatus ends True only if the send succeeded; a failure is shown in a
    ''' message box. Used by frmMail and FrmMailAviso.
    ''' </summary>
    Friend Shared Function EnviarCorreo(Para As String, Asunto As String, Mensaje As String, Optional Adjunto As String = "") As Boolean
        VarEmailEstatus = False
        Try
            Using Correo As New MailMessage()
                Correo.From = New MailAddress(VarEmail)
                For Each Direccion As String In Para.Split(","c)
                    If Direccion.Trim() <> "" Then Correo.To.Add(Direccion.Trim())
                Next
                Correo.Subject = Asunto
                Correo.Body = Mensaje
                If Adjunto <> "" Then Correo.Attachments.Add(New Attachment(Adjunto))
                Using Cliente As New SmtpClient(My.Settings.SmtpHost, My.Settings.SmtpPort)
                    Cliente.Send(Correo)
                End Using
            End Using
            VarEmailEstatus = True
        Catch ex As Exception
            MsgBox("No se pudo enviar el correo: " & ex.Message, vbExclamation, "Mensaje del Sistema")
        End Try
        Return VarEmailEstatus
    End Function

    ''' <summary>
    ''' Callers show and hide the form before ShowDialog; under Mono that leaves the dialog disabled.
    ''' </summary>
    Private Sub frmMail_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If Visible Then Enabled = True
    End Sub

End Class
