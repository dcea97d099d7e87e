' Provides a form that can be moved by dragging its title panel, its company label or its own
' surface, and that rebuilds the Semanas table of weekly periods. Each drag handler uses the same
' ReleaseCapture and SendMessage pair. The create button first opens FrmAcceso and only writes to
' the database when VarClaveOK is true afterwards.
Imports System.Runtime.InteropServices

Public Class FrmSemanas
    <DllImport("user32.Dll", EntryPoint:="ReleaseCapture")>
    Private Shared Sub ReleaseCapture()
    End Sub
    <DllImport("user32.Dll", EntryPoint:="SendMessage")>
    Private Shared Sub SendMessage(ByVal hWnd As IntPtr, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As Integer)
    End Sub
    Private Sub PanelBarraTitulo_MouseMove(sender As Object, e As MouseEventArgs) Handles PanelBarraTitulo.MouseMove
        ' Only a left-button drag starts the move; plain movement or other buttons return at once.
        If e.Button <> MouseButtons.Left Then Exit Sub
        ReleaseCapture()
        SendMessage(Handle, &H112&, &HF012&, 0)
    End Sub

    Private Sub lblEmpresa_MouseMove(sender As Object, e As MouseEventArgs) Handles lblEmpresa.MouseMove
        If e.Button <> MouseButtons.Left Then Exit Sub
        ReleaseCapture()
        SendMessage(Handle, &H112&, &HF012&, 0)
    End Sub
    Private Sub FrmSemanas_MouseMove(sender As Object, e As MouseEventArgs) Handles Me.MouseMove
        If e.Button <> MouseButtons.Left Then Exit Sub
        ReleaseCapture()
        SendMessage(Handle, &H112&, &HF012&, 0)
    End Sub

    Private Sub btnCerrar_Click(sender As Object, e As EventArgs) Handles btnCerrar.Click
        Me.Close()
        CerrarFormulario()
    End Sub

    Private Sub btnMinimizar_Click(sender As Object, e As EventArgs) Handles btnMinimizar.Click
        Me.WindowState = FormWindowState.Minimized
    End Sub
    ''' <summary>
    ''' VarOpcion is set before FrmAcceso opens, so it is in place when the access dialog shows.
    ''' </summary>
    Private Sub BtnCrearSem_Click(sender As Object, e As EventArgs) Handles BtnCrearSem.Click
        VarOpcion = "Crear Semanas Anual"
        FrmAcceso.ShowDialog()
        If VarClaveOK Then
            Try
                Dim Ano As Integer
                Dim Sem As Integer = 1
                ' Emptying the table first means each run replaces every earlier week instead of
                ' adding to it.
                QryInsUpDel("truncate table Semanas")
                'genera 53 semanas
                LblMensaje1.Visible = False
                ProgressBar1.Visible = True
                lblPorcentaje1.Visible = True
                ProgressBar1.Value = 0
                ProgressBar1.Maximum = 53
                ' Ano is read once from the starting date, so all 53 rows share one Periodo even
                ' if later weeks fall in the next year.
                Ano = Me.Desde.Value.Year
                Do While Sem <= 53
                    QryInsUpDel("INSERT INTO Semanas (IdSemana, Desde, Hasta, Periodo) VALUES (" & Sem & ", '" & Me.Desde.Value.ToString("yyy-MM-dd") & "', '" & Me.Hasta.Value.ToString("yyy-MM-dd") & "', " & Ano & ")")
                    ' Both pickers move forward seven days, so each row's range follows the
                    ' previous one.
                    Desde.Value = Me.Desde.Value.AddDays(7)
                    Hasta.Value = Me.Hasta.Value.AddDays(7)
                    ProgressBar1.Value = Sem
                    ' For example, at week 26 this gives 26*100/53 = 49.06, which CLng rounds to
                    ' 49 %.
                    Me.lblPorcentaje1.Text = CLng((ProgressBar1.Value * 100) / ProgressBar1.Maximum) & " %"
                    Me.lblPorcentaje1.Refresh()
                    Sem = Sem + 1
                Loop
                ProgressBar1.Visible = False
                lblPorcentaje1.Visible = False
                LblMensaje1.Visible = True
                ' The pickers now sit 53 weeks past their starting values, so they are locked to
                ' stop a second run from those dates.
                Desde.Enabled = False
                Hasta.Enabled = False
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try
        End If
    End Sub
End Class
