Imports System.Runtime.InteropServices
Partial Public Class FrmRequisicion
    Inherits System.Windows.Forms.Form

#Region "Propieades"

    ''' <summary>
    ''' Frees the mouse capture the panel or label holds while the button is down; the move request
    ''' below needs it released first.
    ''' </summary>
    <DllImport("user32.Dll")>
    Private Shared Sub ReleaseCapture()
    End Sub

    <DllImport("user32.Dll")>
    Private Shared Sub SendMessage(ByVal hWnd As IntPtr, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As Integer)
    End Sub

    'Deshabilita el Boton cerrar

    Private Sub PanelBarraTitulo_MouseMove(sender As Object, e As MouseEventArgs) Handles PanelBarraTitulo.MouseMove
        ReleaseCapture()
        ' &H112 is WM_SYSCOMMAND and &HF012 is SC_MOVE (&HF010) plus HTCAPTION (2), so Windows
        ' runs its own drag loop as if the caption bar were grabbed. The ReleaseCapture call must
        ' come first.
        SendMessage(Me.Handle, &H112&, &HF012&, 0)
    End Sub

    ''' <summary>
    ''' Same drag as the title panel, so grabbing the company label over the bar also moves the
    ''' window.
    ''' </summary>
    Private Sub lblEmpresa_MouseMove(sender As Object, e As MouseEventArgs) Handles lblEmpresa.MouseMove
        ReleaseCapture()
        SendMessage(Me.Handle, &H112&, &HF012&, 0)
    End Sub

#End Region

#Region "  Botones y Controles "

    Private Sub btnCerrar_Click(sender As Object, e As EventArgs) Handles btnCerrar.Click
        ' While save is True a requisition is being edited, so this button only shows the notice
        ' and the form stays open.
        If save = True Then
            MsgBox("Atención! Hay una Requisición en proceso, Guarda o Cancela para continuar.", vbInformation)
        Else
            Me.Close()
            CerrarFormulario()
        End If
    End Sub

    ''' <summary>
    ''' Minimizing keeps the form and any requisition in progress, so it is not checked against
    ''' save.
    ''' </summary>
    Private Sub btnMinimizar_Click(sender As Object, e As EventArgs) Handles btnMinimizar.Click
        Me.WindowState = FormWindowState.Minimized
    End Sub

#End Region

End Class
