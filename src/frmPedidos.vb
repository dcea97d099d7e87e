Imports System.Data.SqlClient
Imports Microsoft.Reporting.WinForms
Imports System.Text.Json
Imports System.Net.Http
Imports System.Net.Http.Headers

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmPedidos
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents MetodoEnv As ComboBox
    Friend WithEvents Capturo As TextBox
    Friend WithEvents BindingSource1 As BindingSource
    Friend WithEvents btnMail As Button
    Friend WithEvents btnHistorial As Button
    Friend WithEvents BtnIva8 As Button
    Friend WithEvents btnCatMetodo As PictureBox
    Friend WithEvents btnMinimizar As PictureBox
    Friend WithEvents Cantidad As TextBox
    Friend WithEvents Label37 As Label
    Friend WithEvents CboBusOC As ComboBox
    Friend WithEvents NoReq As TextBox
    Friend WithEvents Label23 As Label
    Friend WithEvents btnReqs As Button
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents btnMailReq As Button
    Friend WithEvents Moneda As TextBox
    Friend WithEvents NoSKU As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents ClienteSKU As TextBox
    Friend WithEvents Label24 As Label

    Dim varMensaje As String
    Dim BuzonCompleto As String

    Dim Ds As DataSet

    Dim PrecioEncontrado As Double


    Public save As Boolean = False


    Private PassReg As Boolean

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' Native user32 entry points. Declared as Sub, so any value the native call returns is
    ''' dropped. ReleaseCapture frees the mouse capture held by a window of the calling thread.
    ''' </summary>
    <System.Runtime.InteropServices.DllImport("user32.Dll")> Private Shared Sub ReleaseCapture()
    End Sub

    ''' <summary>
    ''' SendMessage delivers the message to hWnd and blocks until that window's procedure has
    ''' handled it. Declared as Sub, so the handler's result is never seen here.
    ''' </summary>
    <System.Runtime.InteropServices.DllImport("user32.Dll")> Private Shared Sub SendMessage(ByVal hWnd As IntPtr, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As Integer)
    End Sub
#End Region

    ''' <summary>
    ''' InitializeComponent must run before any control field is touched, because every WithEvents
    ''' field stays Nothing until it assigns it.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes sure the base form releases its handle and controls even if disposing the
        ' component list throws.
        Try
            ' disposing is False when reached from the finalizer, where managed objects must be
            ' left alone. components stays Nothing if no container was ever created for it.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
