Imports System.Drawing.Text
Imports System.Security
Imports System.Text.Json
Imports BarcodeStandard
Imports Microsoft.ReportingServices.RdlExpressions.ExpressionHostObjectModel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class FrmSKUs
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Friend WithEvents DGVArticulos As DataGridView
    Friend WithEvents NoOrdenC As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents MonedaSKU As System.Windows.Forms.ComboBox
    Friend WithEvents NoSKU As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Presupuesto As TextBox
    Friend WithEvents Label24 As Label
    Friend WithEvents Utilizado As TextBox
    Friend WithEvents Label25 As Label
    Friend WithEvents Disponible As TextBox
    Friend WithEvents Label26 As Label
    Friend WithEvents Label27 As Label
    Friend WithEvents Proyecto As TextBox
    Friend WithEvents Label28 As Label
    Friend WithEvents Responsable As TextBox
    Friend WithEvents Label29 As Label
    Friend WithEvents Label30 As Label
    Friend WithEvents FechaFac As TextBox
    Friend WithEvents Label31 As Label
    Friend WithEvents NoFactura As TextBox
    Friend WithEvents Codigo As TextBox
    Friend WithEvents Descripcion As TextBox
    Friend WithEvents btnCerrarSKU As Button
    Friend WithEvents btnAutPresupuesto As Button
    Friend WithEvents Label32 As Label
    Friend WithEvents Aplicacion As ComboBox
    Friend WithEvents btnMail As Button
    Friend WithEvents Consecutivo As TextBox
    Friend WithEvents PrcIns As TextBox
    Friend WithEvents PrcMaq As TextBox
    Friend WithEvents Label23 As Label
    Friend WithEvents Label33 As Label
    Friend WithEvents Requisitor As TextBox
    Friend WithEvents Label34 As Label
    Friend WithEvents EstatusSKU As TextBox

    Dim Ds As DataSet
    Public save As Boolean
    Dim PassReg As Boolean
    Dim BuzonCompleto As String
    ''' <summary>
    ''' Win32 entry points from user32. SendMessage is declared as a Sub, so any result the message
    ''' returns is discarded, and its parameters are passed as 32-bit integers.
    ''' </summary>
    Private Declare Sub ReleaseCapture Lib "user32.Dll" Alias "ReleaseCapture" ()
    Private Declare Sub SendMessage Lib "user32.Dll" Alias "SendMessage" (ByVal hWnd As IntPtr, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As Integer)

    Sub New()
        ' Set before InitializeComponent so that any handler raised while the controls are being
        ' built already sees the flag as False.
        save = False
        InitializeComponent()
    End Sub

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' components can be Nothing when no component needing disposal was added. When
            ' disposing is False the call comes from finalization, and managed objects must not be
            ' touched then.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' In Finally so the base form still releases its handle and controls even if disposing
            ' the component list throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
