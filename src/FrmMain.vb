' Builds the main shell window: a borderless form with a side menu that can be dragged by its
' header and collapsed to a narrow strip or expanded again. Each menu button toggles its own
' submenu panel, and the submenu buttons open the module forms. Some options first show the
' FrmAcceso password dialog, read GlobalVariables.VarClaveOK afterwards, and log the entry through
' CreaBitacora before opening the form. Collapse and expand are split between
' OcultarMNU/MostrarMNU, which swap labels and texts and resize the form, and two timers that
' animate the widths of PanelMenu, PanelLogo and PanelBarraTitulo in 20-pixel steps. The form
' fields sw and sh carry the pre-collapse size from OcultarMNU to MostrarMNU.
Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

    Private Sub PanelBarraTitulo_MouseMove(sender As Object, e As MouseEventArgs) Handles PanelBarraTitulo.MouseMove
        ' Moving the mouse with the left button down over this control starts a window drag.
        ' Capture is released first so the system can take over the mouse. WM_SYSCOMMAND (&H112)
        ' with &HF012 then moves the form the way dragging a title bar does.
        If e.Button <> MouseButtons.Left Then Exit Sub
        ReleaseCapture()
        SendMessage(Handle, &H112&, &HF012&, 0)
    End Sub

    ''' <summary>
    ''' Gives the company label the same drag behavior as the title bar. Without it, the label takes
    ''' the mouse events over its own area and a drag started on the text would do nothing.
    ''' </summary>
    Private Sub lblEmpresa_MouseMove(sender As Object, e As MouseEventArgs) Handles lblEmpresa.MouseMove
        If e.Button <> MouseButtons.Left Then Exit Sub
        ReleaseCapture()
        SendMessage(Handle, &H112&, &HF012&, 0)
    End Sub

    ''' <summary>
    ''' Same drag behavior for the picture in the header, so the whole header area can move the
    ''' window.
    ''' </summary>
    Private Sub PictureBox2_MouseMove_1(sender As Object, e As MouseEventArgs) Handles PictureBox2.MouseMove
        If e.Button <> MouseButtons.Left Then Exit Sub
        ReleaseCapture()
        SendMessage(Handle, &H112&, &HF012&, 0)
    End Sub

    ''' <summary>
    ''' Same drag behavior for the logo panel.
    ''' </summary>
    Private Sub PanelLogo_MouseMove(sender As Object, e As MouseEventArgs) Handles PanelLogo.MouseMove
        If e.Button <> MouseButtons.Left Then Exit Sub
        ReleaseCapture()
        SendMessage(Handle, &H112&, &HF012&, 0)
    End Sub

    ''' <summary>
    ''' Hides all nine submenu panels. This is the single reset point used at load, on collapse and
    ''' expand, and after any module form is opened, so a newly added submenu panel must be listed
    ''' here too.
    ''' </summary>
    Private Sub OcultaPaneles()
        PanelMan.Visible = False
        PanelFact.Visible = False
        PanelCobra.Visible = False
        PanelCompras.Visible = False
        PanelCxP.Visible = False
        PanelEmpleados.Visible = False
        PanelCAS.Visible = False
        PanelMisc.Visible = False
        PanelIT.Visible = False
    End Sub
    ''' <summary>
    ''' Toggles one submenu accordion-style. When it opens a hidden panel, it hides every panel
    ''' first, so through this method at most one submenu is visible. Clicking the button of the
    ''' panel that is already open just closes it.
    ''' </summary>
    Private Sub MostrarPanel(SubMenu As Panel)
        If SubMenu.Visible = False Then
            Call OcultaPaneles()
            SubMenu.Visible = True
        Else
            SubMenu.Visible = False
        End If
    End Sub
    Private Sub btnMinimizar_Click(sender As Object, e As EventArgs) Handles btnMinimizar.Click
        WindowState = FormWindowState.Minimized
    End Sub
    ''' <summary>
    ''' Application.Exit closes every open form of the application, including modeless module
    ''' windows, not only this one.
    ''' </summary>
    Private Sub btnCerrar_Click(sender As Object, e As EventArgs) Handles btnCerrar.Click
        Application.Exit()
    End Sub
    ''' <summary>
    ''' Starts with every submenu closed, whatever visibility the designer left on them.
    ''' </summary>
    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Call OcultaPaneles()
    End Sub

    Private Sub BtnSalir_Click(sender As Object, e As EventArgs)
        Application.Exit()
    End Sub

    ''' <summary>
    ''' Wired to btnOcultaMenu despite its name; it begins the collapse.
    ''' </summary>
    Private Sub PictureBox1_Click(sender As Object, e As EventArgs) Handles btnOcultaMenu.Click
        Call OcultarMNU()
    End Sub
    ''' <summary>
    ''' Wired to btnMostrarMenu; it begins the expand.
    ''' </summary>
    Private Sub PictureBox3_Click(sender As Object, e As EventArgs) Handles btnMostrarMenu.Click
        Call MostrarMNU()
    End Sub
    ''' <summary>
    ''' Collapses the menu. The timer is enabled first, but its ticks only run once this method
    ''' returns to the message loop, so the labels, texts and form size below are all set before any
    ''' width starts shrinking.
    ''' </summary>
    Public Sub OcultarMNU()
        tmOcultarMenu.Enabled = True
        btnMostrarMenu.Visible = True
        lblEmpresa.Visible = False
        btnCerrar.Visible = False
        btnMinimizar.Visible = False
        btnOcultaMenu.Visible = False
        LblLetras.Visible = True
        PictureBox2.Visible = False
        lblNivel.Visible = False
        lblUsuario.Visible = False
        lblMail.Visible = False
        lblServidor.Visible = False
        ' Blanks every menu button text so nothing is drawn in the narrow strip. MostrarMNU must
        ' restore exactly these ten texts.
        BtnManufactura.Text = ""
        BtnFacturacion.Text = ""
        BtnCobranza.Text = ""
        BtnCompras.Text = ""
        BtnCuentasP.Text = ""
        BtnEmpleados.Text = ""
        BtnCas.Text = ""
        BtnMisc.Text = ""
        BtnIT.Text = ""
        BtnSalir.Text = ""
        ' Saves the current width and height in the form fields sw and sh. MostrarMNU reads them
        ' back, so the expand path depends on a previous collapse having stored them.
        sw = Size.Width
        sh = Size.Height
        ' Shrinks the form itself to 59 pixels wide at once, keeping the height. PanelMenu then
        ' shrinks in steps under tmOcultarMenu.
        Size = New Size(59, sh)
        Call OcultaPaneles()
    End Sub

    ''' <summary>
    ''' Expands the menu. It restores the form size before the timer grows the panels, so PanelMenu
    ''' has room to widen inside the form.
    ''' </summary>
    Public Sub MostrarMNU()
        Size = New Size(sw, sh)
        Call OcultaPaneles()
        tmMostrarMenu.Enabled = True
        btnMostrarMenu.Visible = False
        lblEmpresa.Visible = True
        btnCerrar.Visible = True
        btnMinimizar.Visible = True
        btnOcultaMenu.Visible = True
        LblLetras.Visible = False
        PictureBox2.Visible = True
        lblNivel.Visible = True
        lblUsuario.Visible = True
        lblMail.Visible = True
        lblServidor.Visible = True
        BtnManufactura.Text = "  Gestión SKUs"
        BtnFacturacion.Text = "  Facturación"
        BtnCobranza.Text = "  Cuentas x Cobrar"
        ' A doubled ampersand shows one literal "&" on a WinForms button. A single one would mark
        ' the next letter as a keyboard mnemonic.
        BtnCompras.Text = "  Compras && Inventarios"
        BtnCuentasP.Text = "  Cuentas x Pagar"
        BtnEmpleados.Text = "  Gestión de Empleados"
        BtnCas.Text = "  CAS"
        BtnMisc.Text = "  Resultados"
        BtnIT.Text = "  IT && Control Accesos"
        BtnSalir.Text = "  Cerrar Sistema"

    End Sub

    ''' <summary>
    ''' Each tick narrows the menu, logo and title panels by 20 pixels until PanelMenu is at most
    ''' 75. From 279 that is 279, 259, … 79, 59: at 79 the test still fails, so one more step gives
    ''' 59, and at 59 the timer turns itself off after 11 steps.
    ''' </summary>
    Private Sub tmOcultarMenu_Tick(sender As Object, e As EventArgs) Handles tmOcultarMenu.Tick
        If PanelMenu.Width <= 75 Then
            tmOcultarMenu.Enabled = False
        Else
            PanelMenu.Width = PanelMenu.Width - 20
            PanelLogo.Width = PanelLogo.Width - 20
            PanelBarraTitulo.Width = PanelBarraTitulo.Width - 20
        End If
    End Sub

    ''' <summary>
    ''' Each tick widens the three panels by 20 until PanelMenu reaches 279. From 59 this takes 11
    ''' steps (59 + 11 × 20 = 279). The test uses &gt;=, so a start width that is not on this
    ''' 20-step grid stops at the first value past 279.
    ''' </summary>
    Private Sub tmMostrarMenu_Tick(sender As Object, e As EventArgs) Handles tmMostrarMenu.Tick
        If PanelMenu.Width >= 279 Then
            tmMostrarMenu.Enabled = False
        Else
            PanelMenu.Width = PanelMenu.Width + 20
            PanelLogo.Width = PanelLogo.Width + 20
            PanelBarraTitulo.Width = PanelBarraTitulo.Width + 20
        End If
    End Sub

    ''' <summary>
    ''' Each top-level menu button works the same way. If the menu is fully collapsed, it expands it
    ''' first and then opens that button's submenu. Otherwise it just toggles the submenu.
    ''' </summary>
    Private Sub BtnManufactura_Click(sender As Object, e As EventArgs) Handles BtnManufactura.Click
        ' The test is an exact match on 59, the width the collapse animation ends at from 279.
        ' During an animation the width is between values, so the click only toggles the submenu.
        If PanelMenu.Width = 59 Then
            Call MostrarMNU()
            Call MostrarPanel(PanelMan)
        Else
            Call MostrarPanel(PanelMan)
        End If
    End Sub

    Private Sub BtnFacturacion_Click(sender As Object, e As EventArgs) Handles BtnFacturacion.Click
        If PanelMenu.Width = 59 Then
            Call MostrarMNU()
            Call MostrarPanel(PanelFact)
        Else
            Call MostrarPanel(PanelFact)
        End If
    End Sub

    Private Sub BtnCobranza_Click(sender As Object, e As EventArgs) Handles BtnCobranza.Click
        If PanelMenu.Width = 59 Then
            Call MostrarMNU()
            Call MostrarPanel(PanelCobra)
        Else
            Call MostrarPanel(PanelCobra)
        End If
    End Sub

    Private Sub BtnCompras_Click(sender As Object, e As EventArgs) Handles BtnCompras.Click
        If PanelMenu.Width = 59 Then
            Call MostrarMNU()
            Call MostrarPanel(PanelCompras)
        Else
            Call MostrarPanel(PanelCompras)
        End If
    End Sub

    Private Sub BtnCuentasP_Click(sender As Object, e As EventArgs) Handles BtnCuentasP.Click
        If PanelMenu.Width = 59 Then
            Call MostrarMNU()
            Call MostrarPanel(PanelCxP)
        Else
            Call MostrarPanel(PanelCxP)
        End If
    End Sub

    Private Sub BtnEmpleados_Click(sender As Object, e As EventArgs) Handles BtnEmpleados.Click
        If PanelMenu.Width = 59 Then
            Call MostrarMNU()
            Call MostrarPanel(PanelEmpleados)
        Else
            Call MostrarPanel(PanelEmpleados)
        End If
    End Sub

    Private Sub BtnCas_Click(sender As Object, e As EventArgs) Handles BtnCas.Click
        If PanelMenu.Width = 59 Then
            Call MostrarMNU()
            Call MostrarPanel(PanelCAS)
        Else
            Call MostrarPanel(PanelCAS)
        End If
    End Sub

    Private Sub BtnMisc_Click(sender As Object, e As EventArgs) Handles BtnMisc.Click
        If PanelMenu.Width = 59 Then
            Call MostrarMNU()
            Call MostrarPanel(PanelMisc)
        Else
            Call MostrarPanel(PanelMisc)
        End If
    End Sub

    Private Sub BtnIT_Click(sender As Object, e As EventArgs) Handles BtnIT.Click
        If PanelMenu.Width = 59 Then
            Call MostrarMNU()
            Call MostrarPanel(PanelIT)
        Else
            Call MostrarPanel(PanelIT)
        End If
    End Sub

    ''' <summary>
    ''' The visible exit button in the menu. It ends the whole application the same way as
    ''' btnCerrar.
    ''' </summary>
    Private Sub BtnSalir_Click_1(sender As Object, e As EventArgs) Handles BtnSalir.Click
        Application.Exit()
    End Sub

    ''' <summary>
    ''' Protected option. VarOpcion is set before the modal FrmAcceso dialog opens, and VarClaveOK
    ''' is only read after that dialog has closed. The entry is logged before the form is brought
    ''' forward or opened.
    ''' </summary>
    Private Sub BtnITUsuarios_Click(sender As Object, e As EventArgs) Handles BtnITUsuarios.Click
        Dim MiMensaje As String = ""
        VarOpcion = "Acceso a Usuarios"
        FrmAcceso.ShowDialog()
        If VarClaveOK = True Then
            Call CreaBitacora(VarUsuario, "Usuarios", "Acceso", MiMensaje)
            ' When CheckForm returns True, the existing frmUsuarios is raised and restored from
            ' minimized instead of a second copy being opened.
            If CheckForm(frmUsuarios) Then
                frmUsuarios.BringToFront()
                frmUsuarios.WindowState = FormWindowState.Normal
                Call OcultaPaneles()
            Else
                ' Goldenrod marks the submenu button whose form was opened. Nothing in this form
                ' resets the color.
                BtnITUsuarios.BackColor = Color.Goldenrod
                Call OcultaPaneles()
                ' Opened modally, unlike most module forms, so the main menu cannot be used until
                ' frmUsuarios is closed.
                frmUsuarios.ShowDialog()
            End If
        Else
            ' Shown for any False VarClaveOK; the wording does not say which check failed.
            MsgBox("Contraseña Inválida o No Autorizada.", vbInformation, "Mensaje del Sistema")
        End If
    End Sub

    ''' <summary>
    ''' Same protected, modal flow as the user option, for frmControlACC, with its own VarOpcion
    ''' text and log label.
    ''' </summary>
    Private Sub BtnITControlAcc_Click(sender As Object, e As EventArgs) Handles BtnITControlAcc.Click
        Dim MiMensaje As String = ""
        VarOpcion = "Acceso a Control de Accesos"
        FrmAcceso.ShowDialog()
        If VarClaveOK = True Then
            Call CreaBitacora(VarUsuario, "Control de Accesos", "Acceso", MiMensaje)
            If CheckForm(frmControlACC) Then
                frmControlACC.BringToFront()
                frmControlACC.WindowState = FormWindowState.Normal
                Call OcultaPaneles()
            Else
                BtnITControlAcc.BackColor = Color.Goldenrod
                Call OcultaPaneles()
                frmControlACC.ShowDialog()
            End If
        Else
            MsgBox("Contraseña Inválida o No Autorizada.", vbInformation, "Mensaje del Sistema")
        End If
    End Sub

    ''' <summary>
    ''' Unprotected option. There is no password dialog or log entry, and the form is opened
    ''' modeless with Show, so several module forms and the menu stay usable together.
    ''' </summary>
    Private Sub BtnCatArt_Click(sender As Object, e As EventArgs) Handles BtnCatArt.Click
        If CheckForm(FrmArticulos) Then
            FrmArticulos.BringToFront()
            FrmArticulos.WindowState = FormWindowState.Normal
            Call OcultaPaneles()
        Else
            BtnCatArt.BackColor = Color.Goldenrod
            Call OcultaPaneles()
            FrmArticulos.Show()
        End If
    End Sub

    Private Sub BtnCatProve_Click(sender As Object, e As EventArgs) Handles BtnCatProve.Click
        If CheckForm(frmProveedores) Then
            frmProveedores.BringToFront()
            frmProveedores.WindowState = FormWindowState.Normal
            Call OcultaPaneles()
        Else
            BtnCatProve.BackColor = Color.Goldenrod
            Call OcultaPaneles()
            frmProveedores.Show()
        End If
    End Sub
    ''' <summary>
    ''' Same open-or-raise pattern for FrmRequisicion.
    ''' </summary>
    Private Sub BtnReqElec_Click(sender As Object, e As EventArgs) Handles BtnReqElec.Click
        If CheckForm(FrmRequisicion) Then
            FrmRequisicion.BringToFront()
            FrmRequisicion.WindowState = FormWindowState.Normal
            Call OcultaPaneles()
        Else
            BtnReqElec.BackColor = Color.Goldenrod
            Call OcultaPaneles()
            FrmRequisicion.Show()
        End If
    End Sub

    Private Sub BtnOCProv_Click(sender As Object, e As EventArgs) Handles BtnOCProv.Click
        If CheckForm(frmPedidos) Then
            frmPedidos.BringToFront()
            frmPedidos.WindowState = FormWindowState.Normal
            Call OcultaPaneles()
        Else
            BtnOCProv.BackColor = Color.Goldenrod
            Call OcultaPaneles()
            frmPedidos.Show()
        End If
    End Sub

    ''' <summary>
    ''' Same open-or-raise pattern for frmRecepPed.
    ''' </summary>
    Private Sub BtnRecepOC_Click(sender As Object, e As EventArgs) Handles BtnRecepOC.Click
        If CheckForm(frmRecepPed) Then
            frmRecepPed.BringToFront()
            frmRecepPed.WindowState = FormWindowState.Normal
            Call OcultaPaneles()
        Else
            BtnRecepOC.BackColor = Color.Goldenrod
            Call OcultaPaneles()
            frmRecepPed.Show()
        End If
    End Sub

    Private Sub BtnSalidasArt_Click(sender As Object, e As EventArgs) Handles BtnSalidasArt.Click
        If CheckForm(FrmSalidas) Then
            FrmSalidas.BringToFront()
            FrmSalidas.WindowState = FormWindowState.Normal
            Call OcultaPaneles()
        Else
            BtnSalidasArt.BackColor = Color.Goldenrod
            Call OcultaPaneles()
            FrmSalidas.Show()
        End If
    End Sub


    ''' <summary>
    ''' Same open-or-raise pattern. Module1.CheckForm is the fully qualified form of the CheckForm
    ''' call used in the handlers above.
    ''' </summary>
    Private Sub BtnDetalleEntSal_Click(sender As Object, e As EventArgs) Handles BtnDetalleEntSal.Click
        If Module1.CheckForm(FrmEntSalArt) = True Then
            FrmEntSalArt.BringToFront()
            FrmEntSalArt.WindowState = FormWindowState.Normal
            OcultaPaneles()
        Else
            BtnDetalleEntSal.BackColor = Color.Goldenrod
            OcultaPaneles()
            FrmEntSalArt.Show()
        End If
    End Sub

    Private Sub BtnInventario_Click(sender As Object, e As EventArgs) Handles BtnInventario.Click
        If Module1.CheckForm(FrmInventarioAJS) = True Then
            FrmInventarioAJS.BringToFront()
            FrmInventarioAJS.WindowState = FormWindowState.Normal
            OcultaPaneles()
        Else
            BtnInventario.BackColor = Color.Goldenrod
            OcultaPaneles()
            FrmInventarioAJS.Show()
        End If
    End Sub

    Private Sub BtnSugCompras_Click(sender As Object, e As EventArgs) Handles BtnSugCompras.Click
        If Module1.CheckForm(FrmSugeridoComp) = True Then
            FrmSugeridoComp.BringToFront()
            FrmSugeridoComp.WindowState = FormWindowState.Normal
            OcultaPaneles()
        Else
            BtnSugCompras.BackColor = Color.Goldenrod
            OcultaPaneles()
            FrmSugeridoComp.Show()
        End If
    End Sub

    ''' <summary>
    ''' Sets GlobalVariables.varConfig to False before each showing of frmAccesoConfig, so every
    ''' showing starts from False. Submenus are hidden only after the modal dialog closes.
    ''' </summary>
    Private Sub BtnITConfig_Click(sender As Object, e As EventArgs) Handles BtnITConfig.Click
        GlobalVariables.varConfig = False
        frmAccesoConfig.ShowDialog()
        OcultaPaneles()
    End Sub

    Private Sub BtnClientes_Click(sender As Object, e As EventArgs) Handles BtnClientes.Click
        If Module1.CheckForm(FrmClientes) = True Then
            FrmClientes.BringToFront()
            FrmClientes.WindowState = FormWindowState.Normal
            OcultaPaneles()
        Else
            BtnClientes.BackColor = Color.Goldenrod
            OcultaPaneles()
            FrmClientes.Show()
        End If
    End Sub

    ''' <summary>
    ''' Same open-or-raise pattern for FrmSKUsHisto.
    ''' </summary>
    Private Sub BtnSKUsHisto_Click(sender As Object, e As EventArgs) Handles BtnSKUsHisto.Click
        If Module1.CheckForm(FrmSKUsHisto) = True Then
            FrmSKUsHisto.BringToFront()
            FrmSKUsHisto.WindowState = FormWindowState.Normal
            OcultaPaneles()
        Else
            BtnSKUsHisto.BackColor = Color.Goldenrod
            OcultaPaneles()
            FrmSKUsHisto.Show()
        End If
    End Sub

    Private Sub BtnContraR_Click(sender As Object, e As EventArgs) Handles BtnContraR.Click
        If Module1.CheckForm(FrmContraRec) = True Then
            FrmContraRec.BringToFront()
            FrmContraRec.WindowState = FormWindowState.Normal
            OcultaPaneles()
        Else
            BtnContraR.BackColor = Color.Goldenrod
            OcultaPaneles()
            FrmContraRec.Show()
        End If
    End Sub

    Private Sub BtnContraRList_Click(sender As Object, e As EventArgs) Handles BtnContraRList.Click
        If Module1.CheckForm(FrmContraRecList) = True Then
            FrmContraRecList.BringToFront()
            FrmContraRecList.WindowState = FormWindowState.Normal
            OcultaPaneles()
        Else
            BtnContraRList.BackColor = Color.Goldenrod
            OcultaPaneles()
            FrmContraRecList.Show()
        End If
    End Sub

    ''' <summary>
    ''' Password-protected like the user option, but FrmAppPagos then opens modeless with Show, so
    ''' other windows stay usable after access is granted.
    ''' </summary>
    Private Sub BtnAppPagos_Click(sender As Object, e As EventArgs) Handles BtnAppPagos.Click

        Dim VarLog As String = ""

        GlobalVariables.VarOpcion = "Aplicación de Pagos"
        FrmAcceso.ShowDialog()

        If GlobalVariables.VarClaveOK = True Then
            ' VarLog is passed as the fourth argument, as MiMensaje is in the other protected
            ' handlers.
            Module1.CreaBitacora(GlobalVariables.VarUsuario, "Aplicación de Pagos", "Acceso", VarLog)
            If Module1.CheckForm(FrmAppPagos) = True Then
                FrmAppPagos.BringToFront()
                FrmAppPagos.WindowState = FormWindowState.Normal
                OcultaPaneles()
            Else
                BtnAppPagos.BackColor = Color.Goldenrod
                OcultaPaneles()
                FrmAppPagos.Show()
            End If
        Else
            MsgBox("Contraseña Inválida o No Autorizada.", MsgBoxStyle.Information, "Mensaje del Sistema")
        End If

    End Sub

    ''' <summary>
    ''' Protected entry for FrmGastosGral. The dialog gets "Módulo de Resultados" as VarOpcion,
    ''' while the log entry uses a different label, so the two texts cannot be matched against each
    ''' other.
    ''' </summary>
    Private Sub BtnEgresos_Click(sender As Object, e As EventArgs) Handles BtnEgresos.Click

        Dim VarLog As String = ""

        GlobalVariables.VarOpcion = "Módulo de Resultados"
        FrmAcceso.ShowDialog()

        If GlobalVariables.VarClaveOK = True Then
            Module1.CreaBitacora(GlobalVariables.VarUsuario, "Gastos Globales - EGRESOS", "Acceso", VarLog)
            If Module1.CheckForm(FrmGastosGral) = True Then
                FrmGastosGral.BringToFront()
                FrmGastosGral.WindowState = FormWindowState.Normal
                OcultaPaneles()
            Else
                BtnEgresos.BackColor = Color.Goldenrod
                OcultaPaneles()
                FrmGastosGral.Show()
            End If
        Else
            MsgBox("Contraseña Inválida o No Autorizada.", MsgBoxStyle.Information, "Mensaje del Sistema")
        End If

    End Sub

    ''' <summary>
    ''' Same open-or-raise pattern for FrmSemanas.
    ''' </summary>
    Private Sub BtnSemanas_Click(sender As Object, e As EventArgs) Handles BtnSemanas.Click
        If Module1.CheckForm(FrmSemanas) = True Then
            FrmSemanas.BringToFront()
            FrmSemanas.WindowState = FormWindowState.Normal
            OcultaPaneles()
        Else
            BtnSemanas.BackColor = Color.Goldenrod
            OcultaPaneles()
            FrmSemanas.Show()
        End If
    End Sub

    ''' <summary>
    ''' Same open-or-raise pattern for FrmSKUs.
    ''' </summary>
    Private Sub BtnSKUs_Click(sender As Object, e As EventArgs) Handles BtnSKUs.Click
        If Module1.CheckForm(FrmSKUs) = True Then
            FrmSKUs.BringToFront()
            FrmSKUs.WindowState = FormWindowState.Normal
            OcultaPaneles()
        Else
            BtnSKUs.BackColor = Color.Goldenrod
            OcultaPaneles()
            FrmSKUs.Show()
        End If
    End Sub

End Class
