Imports System.IO

''' <summary>
''' The mail forms as the program fills them: the message reaches the server, or the form stays
''' open when it doesn't.
''' </summary>
Public Class MailTests

    Public Sub New()
        Entorno.Iniciar()
        VarEmail = "admin@lorderel.local"
    End Sub

    ''' <summary>
    ''' Shows the filled form and clicks its send button. The click waits until the Dialogos tick is
    ''' over so that a failure's message box gets answered; a form left open is closed afterwards.
    ''' Gives the message boxes shown and whether the form was still open after the click.
    ''' </summary>
    Private Shared Function Enviar(Of T As Form)(f As T, Boton As Button) As (Mensajes As List(Of String), SigueAbierto As Boolean)
        Dim SigueAbierto As Boolean
        Using d As New Dialogos
            d.Al(Of T)(Sub(x) x.BeginInvoke(Sub()
                                               Boton.PerformClick()
                                               SigueAbierto = x.Visible
                                               If SigueAbierto Then x.Close()
                                           End Sub))
            f.ShowDialog()
            Return (d.Mensajes, SigueAbierto)
        End Using
    End Function

    <Fact>
    Public Sub AvisoLlegaAlServidor()
        Using f As New FrmMailAviso
            f.Para.Text = ", compras@lorderel.local"
            f.Asunto.Text = "Requisicion No.: 7 AUTORIZADA"
            f.Mensaje.Text = "Aviso de prueba"
            Dim r = Enviar(f, f.btnEnviar)
            Assert.Empty(r.Mensajes)
            Assert.False(r.SigueAbierto)
            Assert.True(VarEmailEstatus)
            ' The server's output comes in asynchronously.
            Entorno.Esperar(Function() Entorno.CorreoRecibido().Contains("Subject: Requisicion No.: 7 AUTORIZADA"))
        End Using
    End Sub

    <Fact>
    Public Sub CorreoConAdjuntoLlega()
        Dim Archivo = "C:\LORDEREL\PDFs\OrdenC-MailTest.pdf"
        File.WriteAllText(Archivo, "%PDF-1.4 prueba")
        Using f As New frmMail
            f.Para.Text = "proveedor@lorderel.local"
            f.Asunto.Text = "Orden de Compra No.: MailTest"
            f.Adjunto1.Text = Archivo
            f.Mensaje.Text = "Adjunto orden"
            Dim r = Enviar(f, f.btnEnviar)
            Assert.False(r.SigueAbierto)
            Assert.True(VarEmailEstatus)
            Entorno.Esperar(Function() Entorno.CorreoRecibido().Contains("OrdenC-MailTest.pdf"))
        End Using
    End Sub

    <Fact>
    Public Sub ServidorCaidoNoEnviaYSeQuedaAbierto()
        Using f As New frmMail
            f.Para.Text = "proveedor@lorderel.local"
            f.Asunto.Text = "No debe llegar"
            f.Mensaje.Text = "x"
            VarEmailEstatus = True
            Entorno.DetenerCorreo()
            Try
                Dim r = Enviar(f, f.btnEnviar)
                Assert.Single(r.Mensajes)
                Assert.True(r.SigueAbierto)
                Assert.False(VarEmailEstatus)
            Finally
                Entorno.IniciarCorreo()
            End Try
        End Using
    End Sub

End Class
