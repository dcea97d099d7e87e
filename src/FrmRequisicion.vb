Imports System.Runtime.InteropServices
Imports BarcodeStandard
Imports System.Data.SqlClient
Imports System.Windows.Forms

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class FrmRequisicion
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Label17 As Label
    Friend WithEvents PrioridadLin As ComboBox
    Friend WithEvents Label18 As Label
    Friend WithEvents TipoMov As ComboBox
    Friend WithEvents Label19 As Label
    Friend WithEvents Label20 As Label
    Friend WithEvents CboPre As ComboBox
    Friend WithEvents NombrePre As TextBox
    Friend WithEvents Label21 As Label
    Friend WithEvents MotivoPre As ComboBox
    Friend WithEvents Label22 As Label
    Friend WithEvents CboAut As ComboBox
    Friend WithEvents MotivoAut As ComboBox
    Friend WithEvents Label23 As Label
    Friend WithEvents Label24 As Label
    Friend WithEvents ClaveAut As TextBox
    Friend WithEvents NombreAut As TextBox
    Friend WithEvents Label25 As Label
    Friend WithEvents SubTotal As TextBox
    Friend WithEvents Label26 As Label
    Friend WithEvents Label27 As Label
    Friend WithEvents Moneda As ComboBox
    Friend WithEvents Label34 As Label
    Friend WithEvents Notas As TextBox
    Friend WithEvents Label37 As Label
    Friend WithEvents CboBusReq As ComboBox
    Friend WithEvents Estatus As ComboBox
    Friend WithEvents Label38 As Label
    Friend WithEvents AdminCompras As TextBox
    Friend WithEvents BtnDuplicar As Button
    Friend WithEvents BtnHistorial As Button
    Friend WithEvents Label39 As Label
    Friend WithEvents Descripcion As ComboBox
    Friend WithEvents Id As TextBox
    Friend WithEvents BindingSource1 As BindingSource
    Friend WithEvents BtnSum As Button
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents btnProcesar As Button
    Friend WithEvents BtnCatMotivos As PictureBox
    Friend WithEvents TipoReq As ComboBox
    Friend WithEvents btnCatTipos As PictureBox
    Friend WithEvents Label40 As Label
    Friend WithEvents Presupuesto As TextBox
    Friend WithEvents Label41 As Label
    Friend WithEvents Disponible As TextBox
    Friend WithEvents Label42 As Label
    Friend WithEvents Cliente As TextBox
    Friend WithEvents AprobSKU As TextBox
    Friend WithEvents BtnIva8 As Button
    Friend WithEvents btnIva16 As Button
    Friend WithEvents btnIva0 As Button
    Friend WithEvents Label43 As Label
    Friend WithEvents Label44 As Label
    Friend WithEvents Total As TextBox
    Friend WithEvents Iva As TextBox
    Friend WithEvents PrcIva As TextBox
    Friend WithEvents MonedaSKU As Label
    Friend WithEvents TC As Label
    Friend WithEvents Label45 As Label

    ''' <summary>
    ''' Public and initialized to False, so any caller holding this form can read it after the form
    ''' closes.
    ''' </summary>
    Public save As Boolean = False
    Dim PassReg As Boolean
    Dim varMensaje As String
    Dim BuzonCompleto As String
    ''' <summary>
    ''' Starts False on every new instance of the form.
    ''' </summary>
    Dim VarActivoCorreo As Boolean = False

    ''' <summary>
    ''' Releases the mouse capture held by a window in this thread. No mouse-down handling is left
    ''' holding the capture once another window takes over.
    ''' </summary>
    <DllImport("user32.Dll", EntryPoint:="ReleaseCapture")>
    Private Shared Sub ReleaseCapture()
    End Sub

    ''' <summary>
    ''' Declared as a Sub, so whatever the window returns for the message is discarded.
    ''' </summary>
    <DllImport("user32.Dll", EntryPoint:="SendMessage")>
    Private Shared Sub SendMessage(ByVal hWnd As IntPtr, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As Integer)
    End Sub

    ''' <summary>
    ''' InitializeComponent must run before any control field is read, because every WithEvents
    ''' control field is Nothing until it creates them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base Form cleanup run even if disposing the components
        ' container throws.
        Try
            ' When disposing is False the call comes from the finalizer, so managed objects such
            ' as the components container are left alone.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
