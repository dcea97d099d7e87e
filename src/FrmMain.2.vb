Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every module button follows this pattern. If the window is already open, it is raised and
    ''' restored. Otherwise the button is painted Goldenrod and the window is shown. The form is
    ''' referenced by its class name, so repeated clicks reuse the same default instance.
    ''' </summary>
    Private Sub BtnDetalleEntSal_Click(sender As Object, e As EventArgs) Handles BtnDetalleEntSal.Click
        ' Setting WindowState to Normal brings back a minimized window; BringToFront alone would
        ' leave it minimized.
        If Module1.CheckForm(FrmEntSalArt) = True Then
            FrmEntSalArt.BringToFront()
            FrmEntSalArt.WindowState = FormWindowState.Normal
            OcultaPaneles()
        Else
            ' The highlight is only applied when the window is first opened; raising an already
            ' open window leaves the button color unchanged.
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
    ''' varConfig False tells frmAccesoConfig it was opened from this menu, so on a correct password
    ''' it recolors BtnRecepOC and closes itself before showing frmConfig.
    ''' </summary>
    Private Sub BtnITConfig_Click(sender As Object, e As EventArgs) Handles BtnITConfig.Click
        GlobalVariables.varConfig = False
        ' ShowDialog blocks, so OcultaPaneles only runs after the access dialog has closed.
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
    ''' The payments module is gated by the shared password dialog, and each granted access is
    ''' logged.
    ''' </summary>
    Private Sub BtnAppPagos_Click(sender As Object, e As EventArgs) Handles BtnAppPagos.Click

        Dim VarLog As String = ""

        ' VarOpcion must be set before ShowDialog so the dialog knows which option is being
        ' requested.
        GlobalVariables.VarOpcion = "Aplicación de Pagos"
        FrmAcceso.ShowDialog()

        ' VarClaveOK is read only after the modal dialog returns. The log entry is written only on
        ' a granted access, before the window is raised or opened.
        If GlobalVariables.VarClaveOK = True Then
            ' VarLog is always empty here, so the log entry carries no extra detail.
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
            ' On a refused password nothing is logged and no window is touched.
            MsgBox("Contraseña Inválida o No Autorizada.", MsgBoxStyle.Information, "Mensaje del Sistema")
        End If

    End Sub

    ''' <summary>
    ''' This uses the same gate as payments. The dialog is given "Módulo de Resultados" but the log
    ''' records "Gastos Globales - EGRESOS", so renaming one does not rename the other.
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
