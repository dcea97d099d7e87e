Public Class FrmMailAviso

    Private Sub btnEnviar_Click(sender As Object, e As EventArgs) Handles btnEnviar.Click
        If frmMail.EnviarCorreo(Para.Text, Asunto.Text, Mensaje.Text) Then Me.Close()
    End Sub

    Private Sub btnCerrar_Click(sender As Object, e As EventArgs) Handles btnCerrar.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Callers show and hide the form before ShowDialog; under Mono that leaves the dialog disabled.
    ''' </summary>
    Private Sub FrmMailAviso_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If Visible Then Enabled = True
    End Sub

End Class
