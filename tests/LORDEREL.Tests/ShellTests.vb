''' <summary>
''' The shell: login, the main menu, the modules behind a key, the configuration and closing a module.
''' </summary>
Public Class ShellTests

    Public Sub New()
        Entorno.Iniciar()
        ' The Tasas file gets a single line dated yesterday, in yyyy-MM-dd;value form.
        IO.File.WriteAllLines(Tasas, {Date.Today.AddDays(-1).ToString("yyyy-MM-dd") & ";18.2500"})
    End Sub

    <Fact>
    Public Sub LoginCorrectoAbreElMenuConUsuarioNivelYCorreo()
        Using d As New Dialogos
            ' Entrar logs in with the given user and password inside the dialog scope.
            Dim Login = Entrar("admin", "admin", d)
            Assert.Equal("Data Source=127.0.0.1,14331", Login.Servidor.Text)
            Assert.True(Formas.FrmMain.Visible)
            Assert.False(Login.Visible)
            Assert.Equal({"admin", "ADMINISTRADOR", "admin@lorderel.local"}, {Formas.FrmMain.lblUsuario.Text, Formas.FrmMain.lblNivel.Text, Formas.FrmMain.lblMail.Text})
            Assert.Empty(d.Mensajes)
            Formas.FrmMain.Hide()
        End Using
    End Sub

    <Fact>
    Public Sub LoginIncorrectoDistingueMayusculas()
        Using d As New Dialogos
            ' ADMIN in capitals is refused while admin is accepted, so the user check is
            ' case-sensitive. The main menu stays hidden.
            Dim Login = Entrar("ADMIN", "admin", d)
            Assert.Equal({"Usuario o Contraseña Inválidos."}, d.Mensajes)
            Assert.False(Formas.FrmMain.Visible)
            ' A failed login leaves the login form open, so the test closes it.
            Login.Close()
        End Using
    End Sub

    <Fact>
    Public Sub MenuSeContraeYSeExpandeAlAbrirUnaSeccion()
        Formas.FrmMain.Show()
        Clic(Formas.FrmMain.btnOcultaMenu)
        ' Hiding the menu is animated by a timer, so the width is checked only once the timer
        ' stops.
        Esperar(Function() Not Formas.FrmMain.tmOcultarMenu.Enabled)
        Assert.Equal(59, Formas.FrmMain.PanelMenu.Width)
        ' Opening a section while the menu is narrow expands it again through tmMostrarMenu. The
        ' test waits for that timer too.
        Formas.FrmMain.BtnCompras.PerformClick()
        Esperar(Function() Not Formas.FrmMain.tmMostrarMenu.Enabled)
        Assert.Equal(279, Formas.FrmMain.PanelMenu.Width)
        Assert.True(Formas.FrmMain.PanelCompras.Visible)
        ' Only one section panel shows at a time. A second click on the same button collapses its
        ' panel.
        Formas.FrmMain.BtnCuentasP.PerformClick()
        Assert.True(Formas.FrmMain.PanelCxP.Visible)
        Assert.False(Formas.FrmMain.PanelCompras.Visible)
        Formas.FrmMain.BtnCuentasP.PerformClick()
        Assert.False(Formas.FrmMain.PanelCxP.Visible)
        Formas.FrmMain.Hide()
    End Sub

    <Fact>
    Public Sub BotonDelMenuAbreOLevantaSuPantallaYCerrarlaLaDesmarca()
        Formas.FrmMain.Show()
        ' The Cuentas por Pagar panel is opened first, because a hidden BtnSemanas ignores
        ' PerformClick.
        Formas.FrmMain.BtnCuentasP.PerformClick()
        Formas.FrmMain.BtnSemanas.PerformClick()
        Assert.True(CheckForm(Formas.FrmSemanas))
        ' Goldenrod marks a menu button whose form is open.
        Assert.Equal(Color.Goldenrod, Formas.FrmMain.BtnSemanas.BackColor)
        Formas.FrmSemanas.WindowState = FormWindowState.Minimized
        Formas.FrmMain.BtnCuentasP.PerformClick()
        ' Clicking again while the form is minimized restores it to Normal.
        Formas.FrmMain.BtnSemanas.PerformClick()
        Assert.Equal(FormWindowState.Normal, Formas.FrmSemanas.WindowState)
        Clic(Formas.FrmSemanas.btnCerrar)
        Esperar(Function() Not CheckForm(Formas.FrmSemanas))
        ' Closing the form returns its button to the color asserted here.
        Assert.Equal(Color.FromArgb(94, 94, 98), Formas.FrmMain.BtnSemanas.BackColor)
        Formas.FrmMain.Hide()
    End Sub

    <Fact>
    Public Sub ModuloConClaveSeAbreYQuedaEnBitacora()
        Formas.FrmMain.Show()
        Dim Antes = DCount("*", "Bitacora", "Modulo='Aplicación de Pagos'")
        Using d As New Dialogos
            d.Clave("1234")
            Formas.FrmMain.BtnCuentasP.PerformClick()
            ' With key 1234 the module opens and adds exactly one Bitacora row for it.
            Formas.FrmMain.BtnAppPagos.PerformClick()
        End Using
        Assert.True(CheckForm(Formas.FrmAppPagos))
        Assert.Equal(Antes + 1, DCount("*", "Bitacora", "Modulo='Aplicación de Pagos'"))
        Formas.FrmAppPagos.Close()
        Using d As New Dialogos
            d.Clave("1234")
            ' frmUsuarios is closed as soon as it appears. No message means the key was accepted.
            d.Al(Of frmUsuarios)(Sub(f) f.Close())
            Formas.FrmMain.BtnIT.PerformClick()
            Formas.FrmMain.BtnITUsuarios.PerformClick()
            Assert.Empty(d.Mensajes)
        End Using
        Formas.FrmMain.Hide()
    End Sub

    <Fact>
    Public Sub ClaveIncorrectaNoAbreNiRegistra()
        Formas.FrmMain.Show()
        ' The 1=1 filter counts every Bitacora row, so a refused key must leave the log unchanged.
        Dim Antes = DCount("*", "Bitacora", "1=1")
        Using d As New Dialogos
            d.Clave("9999")
            Formas.FrmMain.BtnMisc.PerformClick()
            Formas.FrmMain.BtnEgresos.PerformClick()
            Assert.Equal({"Contraseña Inválida o No Autorizada."}, d.Mensajes)
        End Using
        Assert.False(CheckForm(Formas.FrmGastosGral))
        Assert.Equal(Antes, DCount("*", "Bitacora", "1=1"))
        Formas.FrmMain.Hide()
    End Sub

    <Fact>
    Public Sub ConfiguracionPideLaClaveMaestra()
        Dim Login As New FrmLogin
        Login.Show()
        Dim Abierta = False
        Using d As New Dialogos
            ' A wrong master key raises the invalid-user message, and the access form is then
            ' closed by hand.
            d.Al(Of frmAccesoConfig)(Sub(f)
                                         f.txtPassword.Text = "otra"
                                         f.btnLogin.PerformClick()
                                         f.Close()
                                     End Sub)
            ' A double-click on PictureBox2 of the login form opens the configuration access
            ' prompt.
            Clic(Login.PictureBox2, "OnDoubleClick")
            Assert.Equal({"Usuario o Contraseña Inválidos."}, d.Mensajes)
            ' With "master" accepted, frmConfig appears, and its handler sets Abierta before
            ' closing it.
            d.Al(Of frmAccesoConfig)(Sub(f)
                                         f.txtPassword.Text = "master"
                                         f.btnLogin.PerformClick()
                                     End Sub)
            d.Al(Of frmConfig)(Sub(f)
                                   Abierta = True
                                   f.Close()
                               End Sub)
            Clic(Login.PictureBox2, "OnDoubleClick")
        End Using
        Assert.True(Abierta)
        Login.Close()
        ' The same prompt and configuration form are reached from the main menu's IT section.
        Formas.FrmMain.Show()
        Abierta = False
        Using d As New Dialogos
            d.Al(Of frmAccesoConfig)(Sub(f)
                                         f.txtPassword.Text = "master"
                                         f.btnLogin.PerformClick()
                                     End Sub)
            d.Al(Of frmConfig)(Sub(f)
                                   Abierta = True
                                   f.Close()
                               End Sub)
            Formas.FrmMain.BtnIT.PerformClick()
            Formas.FrmMain.BtnITConfig.PerformClick()
        End Using
        Assert.True(Abierta)
        Formas.FrmMain.Hide()
    End Sub

End Class
