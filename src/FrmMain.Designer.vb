Imports System.Runtime.InteropServices

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FrmMain
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Friend WithEvents PanelBarraTitulo As Panel
    Friend WithEvents btnOcultaMenu As PictureBox
    Friend WithEvents btnMinimizar As PictureBox
    Friend WithEvents btnCerrar As PictureBox
    Friend WithEvents lblEmpresa As Label
    Friend WithEvents PanelLogo As Panel
    Friend WithEvents lblServidor As TextBox
    Friend WithEvents lblMail As Label
    Friend WithEvents lblUsuario As Label
    Friend WithEvents lblNivel As Label
    Friend WithEvents PictureBox2 As PictureBox
    Friend WithEvents tmOcultarMenu As Timer
    Friend WithEvents tmMostrarMenu As Timer
    Friend WithEvents PanelMenu As Panel
    Friend WithEvents BtnCompras As Button
    Friend WithEvents PanelCobra As Panel
    Friend WithEvents BtnCob5 As Button
    Friend WithEvents BtnCob4 As Button
    Friend WithEvents BtnCob3 As Button
    Friend WithEvents BtnCob2 As Button
    Friend WithEvents BtnCob1 As Button
    Friend WithEvents BtnCobranza As Button
    Friend WithEvents PanelFact As Panel
    Friend WithEvents BtnFact3 As Button
    Friend WithEvents BtnFact2 As Button
    Friend WithEvents BtnFact1 As Button
    Friend WithEvents BtnFacturacion As Button
    Friend WithEvents PanelMan As Panel
    Friend WithEvents BtnHistoOT As Button
    Friend WithEvents BtnOT As Button
    Friend WithEvents BtnManu2 As Button
    Friend WithEvents BtnSKUs As Button
    Friend WithEvents BtnManufactura As Button
    Friend WithEvents btnMostrarMenu As PictureBox
    Friend WithEvents PanelCompras As Panel
    Friend WithEvents BtnRecepOC As Button
    Friend WithEvents BtnOCProv As Button
    Friend WithEvents BtnReqElec As Button
    Friend WithEvents BtnFact4 As Button
    Friend WithEvents LblLetras As Label
    Friend WithEvents PanelCxP As Panel
    Friend WithEvents BtnContraR As Button
    Friend WithEvents BtnCuentasP As Button
    Friend WithEvents BtnDetalleEntSal As Button
    Friend WithEvents BtnSalidasArt As Button
    Friend WithEvents BtnSalir As Button
    Friend WithEvents PanelIT As Panel
    Friend WithEvents BtnITUsuarios As Button
    Friend WithEvents BtnIT As Button
    Friend WithEvents PanelMisc As Panel
    Friend WithEvents BtnEgresos As Button
    Friend WithEvents BtnMisc As Button
    Friend WithEvents PanelCAS As Panel
    Friend WithEvents BtnCASCalculo As Button
    Friend WithEvents BtnCas As Button
    Friend WithEvents PanelEmpleados As Panel
    Friend WithEvents BtnEmpCatEmp As Button
    Friend WithEvents BtnEmpleados As Button
    Friend WithEvents BtnITConfig As Button
    Friend WithEvents BtnITControlAcc As Button
    Friend WithEvents BtnMisc5 As Button
    Friend WithEvents BtnMisc4 As Button
    Friend WithEvents BtnMisc3 As Button
    Friend WithEvents BtnMisc2 As Button
    Friend WithEvents BtnCASSemAnual As Button
    Friend WithEvents BtnCASCheqsGlob As Button
    Friend WithEvents BtnCASAcreditaHor As Button
    Friend WithEvents BtnCASRegDir As Button
    Friend WithEvents BtnCASHorasTrab As Button
    Friend WithEvents BtnEmpEQP As Button
    Friend WithEvents BtnEmpGafetes As Button
    Friend WithEvents BtnEmpIncidencias As Button
    Friend WithEvents BtnEmpVacaciones As Button
    Friend WithEvents BtnEmpAntiguedad As Button
    Friend WithEvents BtnEmpHistoEmp As Button
    Friend WithEvents BtnSemanas As Button
    Friend WithEvents BtnCXP4 As Button
    Friend WithEvents BtnAppPagos As Button
    Friend WithEvents BtnContraRList As Button
    Friend WithEvents BtnClientes As Button
    Friend WithEvents BtnSKUsHisto As Button
    Friend WithEvents Button10 As Button
    Friend WithEvents Button9 As Button
    Friend WithEvents Button8 As Button
    Friend WithEvents Button7 As Button
    Friend WithEvents Button6 As Button
    Friend WithEvents Button5 As Button
    Friend WithEvents BtnCatArt As Button
    Friend WithEvents BtnCatProve As Button
    Friend WithEvents BtnSugCompras As Button
    Friend WithEvents BtnInventario As Button

    Private sw As Integer
    Private sh As Integer

    <DllImport("user32.Dll", EntryPoint:="ReleaseCapture")>
    Private Shared Sub ReleaseCapture()
    End Sub

    <DllImport("user32.Dll", EntryPoint:="SendMessage")>
    Private Shared Sub SendMessage(ByVal hWnd As IntPtr, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As Integer)
    End Sub
End Class
