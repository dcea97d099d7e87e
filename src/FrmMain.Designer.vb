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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmMain))
        Me.PanelBarraTitulo = New System.Windows.Forms.Panel()
        Me.btnMostrarMenu = New System.Windows.Forms.PictureBox()
        Me.btnOcultaMenu = New System.Windows.Forms.PictureBox()
        Me.btnMinimizar = New System.Windows.Forms.PictureBox()
        Me.btnCerrar = New System.Windows.Forms.PictureBox()
        Me.lblEmpresa = New System.Windows.Forms.Label()
        Me.PanelLogo = New System.Windows.Forms.Panel()
        Me.LblLetras = New System.Windows.Forms.Label()
        Me.lblServidor = New System.Windows.Forms.TextBox()
        Me.lblMail = New System.Windows.Forms.Label()
        Me.lblUsuario = New System.Windows.Forms.Label()
        Me.lblNivel = New System.Windows.Forms.Label()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.tmOcultarMenu = New System.Windows.Forms.Timer(Me.components)
        Me.tmMostrarMenu = New System.Windows.Forms.Timer(Me.components)
        Me.PanelMenu = New System.Windows.Forms.Panel()
        Me.BtnSalir = New System.Windows.Forms.Button()
        Me.PanelIT = New System.Windows.Forms.Panel()
        Me.BtnITConfig = New System.Windows.Forms.Button()
        Me.BtnITControlAcc = New System.Windows.Forms.Button()
        Me.BtnITUsuarios = New System.Windows.Forms.Button()
        Me.BtnIT = New System.Windows.Forms.Button()
        Me.PanelMisc = New System.Windows.Forms.Panel()
        Me.BtnMisc5 = New System.Windows.Forms.Button()
        Me.BtnMisc4 = New System.Windows.Forms.Button()
        Me.BtnMisc3 = New System.Windows.Forms.Button()
        Me.BtnMisc2 = New System.Windows.Forms.Button()
        Me.BtnEgresos = New System.Windows.Forms.Button()
        Me.BtnMisc = New System.Windows.Forms.Button()
        Me.PanelCAS = New System.Windows.Forms.Panel()
        Me.BtnCASSemAnual = New System.Windows.Forms.Button()
        Me.BtnCASCheqsGlob = New System.Windows.Forms.Button()
        Me.BtnCASAcreditaHor = New System.Windows.Forms.Button()
        Me.BtnCASRegDir = New System.Windows.Forms.Button()
        Me.BtnCASHorasTrab = New System.Windows.Forms.Button()
        Me.BtnCASCalculo = New System.Windows.Forms.Button()
        Me.BtnCas = New System.Windows.Forms.Button()
        Me.PanelEmpleados = New System.Windows.Forms.Panel()
        Me.BtnEmpEQP = New System.Windows.Forms.Button()
        Me.BtnEmpGafetes = New System.Windows.Forms.Button()
        Me.BtnEmpIncidencias = New System.Windows.Forms.Button()
        Me.BtnEmpVacaciones = New System.Windows.Forms.Button()
        Me.BtnEmpAntiguedad = New System.Windows.Forms.Button()
        Me.BtnEmpHistoEmp = New System.Windows.Forms.Button()
        Me.BtnEmpCatEmp = New System.Windows.Forms.Button()
        Me.BtnEmpleados = New System.Windows.Forms.Button()
        Me.PanelCxP = New System.Windows.Forms.Panel()
        Me.BtnSemanas = New System.Windows.Forms.Button()
        Me.BtnCXP4 = New System.Windows.Forms.Button()
        Me.BtnAppPagos = New System.Windows.Forms.Button()
        Me.BtnContraRList = New System.Windows.Forms.Button()
        Me.BtnContraR = New System.Windows.Forms.Button()
        Me.BtnCuentasP = New System.Windows.Forms.Button()
        Me.PanelCompras = New System.Windows.Forms.Panel()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.BtnCatArt = New System.Windows.Forms.Button()
        Me.BtnCatProve = New System.Windows.Forms.Button()
        Me.BtnSugCompras = New System.Windows.Forms.Button()
        Me.BtnInventario = New System.Windows.Forms.Button()
        Me.BtnDetalleEntSal = New System.Windows.Forms.Button()
        Me.BtnSalidasArt = New System.Windows.Forms.Button()
        Me.BtnRecepOC = New System.Windows.Forms.Button()
        Me.BtnOCProv = New System.Windows.Forms.Button()
        Me.BtnReqElec = New System.Windows.Forms.Button()
        Me.BtnCompras = New System.Windows.Forms.Button()
        Me.PanelCobra = New System.Windows.Forms.Panel()
        Me.BtnCob5 = New System.Windows.Forms.Button()
        Me.BtnCob4 = New System.Windows.Forms.Button()
        Me.BtnCob3 = New System.Windows.Forms.Button()
        Me.BtnCob2 = New System.Windows.Forms.Button()
        Me.BtnCob1 = New System.Windows.Forms.Button()
        Me.BtnCobranza = New System.Windows.Forms.Button()
        Me.PanelFact = New System.Windows.Forms.Panel()
        Me.BtnFact4 = New System.Windows.Forms.Button()
        Me.BtnFact3 = New System.Windows.Forms.Button()
        Me.BtnFact2 = New System.Windows.Forms.Button()
        Me.BtnFact1 = New System.Windows.Forms.Button()
        Me.BtnFacturacion = New System.Windows.Forms.Button()
        Me.PanelMan = New System.Windows.Forms.Panel()
        Me.BtnHistoOT = New System.Windows.Forms.Button()
        Me.BtnOT = New System.Windows.Forms.Button()
        Me.BtnManu2 = New System.Windows.Forms.Button()
        Me.BtnClientes = New System.Windows.Forms.Button()
        Me.BtnSKUsHisto = New System.Windows.Forms.Button()
        Me.BtnSKUs = New System.Windows.Forms.Button()
        Me.BtnManufactura = New System.Windows.Forms.Button()
        Me.PanelBarraTitulo.SuspendLayout()
        CType(Me.btnMostrarMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnOcultaMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnMinimizar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnCerrar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelLogo.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelMenu.SuspendLayout()
        Me.PanelIT.SuspendLayout()
        Me.PanelMisc.SuspendLayout()
        Me.PanelCAS.SuspendLayout()
        Me.PanelEmpleados.SuspendLayout()
        Me.PanelCxP.SuspendLayout()
        Me.PanelCompras.SuspendLayout()
        Me.PanelCobra.SuspendLayout()
        Me.PanelFact.SuspendLayout()
        Me.PanelMan.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelBarraTitulo
        '
        Me.PanelBarraTitulo.BackColor = System.Drawing.Color.FromArgb(CType(CType(103, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(1, Byte), Integer))
        Me.PanelBarraTitulo.Controls.Add(Me.btnMostrarMenu)
        Me.PanelBarraTitulo.Controls.Add(Me.btnOcultaMenu)
        Me.PanelBarraTitulo.Controls.Add(Me.btnMinimizar)
        Me.PanelBarraTitulo.Controls.Add(Me.btnCerrar)
        Me.PanelBarraTitulo.Controls.Add(Me.lblEmpresa)
        Me.PanelBarraTitulo.Location = New System.Drawing.Point(0, 0)
        Me.PanelBarraTitulo.Name = "PanelBarraTitulo"
        Me.PanelBarraTitulo.Size = New System.Drawing.Size(279, 44)
        Me.PanelBarraTitulo.TabIndex = 1
        '
        'btnMostrarMenu
        '
        Me.btnMostrarMenu.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnMostrarMenu.Image = My.Resources.Resources.flecha1
        Me.btnMostrarMenu.Location = New System.Drawing.Point(14, 7)
        Me.btnMostrarMenu.Name = "btnMostrarMenu"
        Me.btnMostrarMenu.Size = New System.Drawing.Size(30, 30)
        Me.btnMostrarMenu.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.btnMostrarMenu.TabIndex = 10
        Me.btnMostrarMenu.TabStop = False
        Me.btnMostrarMenu.Visible = False
        '
        'btnOcultaMenu
        '
        Me.btnOcultaMenu.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOcultaMenu.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnOcultaMenu.Image = My.Resources.Resources.flecha2
        Me.btnOcultaMenu.Location = New System.Drawing.Point(189, 7)
        Me.btnOcultaMenu.Name = "btnOcultaMenu"
        Me.btnOcultaMenu.Size = New System.Drawing.Size(30, 30)
        Me.btnOcultaMenu.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.btnOcultaMenu.TabIndex = 10
        Me.btnOcultaMenu.TabStop = False
        '
        'btnMinimizar
        '
        Me.btnMinimizar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnMinimizar.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnMinimizar.Image = My.Resources.Resources.Icono_Minimizar
        Me.btnMinimizar.Location = New System.Drawing.Point(218, 7)
        Me.btnMinimizar.Name = "btnMinimizar"
        Me.btnMinimizar.Size = New System.Drawing.Size(30, 30)
        Me.btnMinimizar.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.btnMinimizar.TabIndex = 9
        Me.btnMinimizar.TabStop = False
        '
        'btnCerrar
        '
        Me.btnCerrar.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnCerrar.Image = My.Resources.Resources.Icono_cerrar_FN
        Me.btnCerrar.Location = New System.Drawing.Point(247, 7)
        Me.btnCerrar.Name = "btnCerrar"
        Me.btnCerrar.Size = New System.Drawing.Size(30, 30)
        Me.btnCerrar.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.btnCerrar.TabIndex = 8
        Me.btnCerrar.TabStop = False
        '
        'lblEmpresa
        '
        Me.lblEmpresa.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblEmpresa.AutoSize = True
        Me.lblEmpresa.BackColor = System.Drawing.Color.FromArgb(CType(CType(103, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(1, Byte), Integer))
        Me.lblEmpresa.Font = New System.Drawing.Font("Century Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEmpresa.ForeColor = System.Drawing.Color.White
        Me.lblEmpresa.Location = New System.Drawing.Point(2, 9)
        Me.lblEmpresa.Name = "lblEmpresa"
        Me.lblEmpresa.Size = New System.Drawing.Size(149, 23)
        Me.lblEmpresa.TabIndex = 6
        Me.lblEmpresa.Text = ":: MAIN MENU ::"
        Me.lblEmpresa.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'PanelLogo
        '
        Me.PanelLogo.BackColor = System.Drawing.Color.White
        Me.PanelLogo.Controls.Add(Me.LblLetras)
        Me.PanelLogo.Controls.Add(Me.lblServidor)
        Me.PanelLogo.Controls.Add(Me.lblMail)
        Me.PanelLogo.Controls.Add(Me.lblUsuario)
        Me.PanelLogo.Controls.Add(Me.lblNivel)
        Me.PanelLogo.Controls.Add(Me.PictureBox2)
        Me.PanelLogo.Location = New System.Drawing.Point(0, 44)
        Me.PanelLogo.Name = "PanelLogo"
        Me.PanelLogo.Size = New System.Drawing.Size(279, 183)
        Me.PanelLogo.TabIndex = 2
        '
        'LblLetras
        '
        Me.LblLetras.AutoSize = True
        Me.LblLetras.BackColor = System.Drawing.Color.Transparent
        Me.LblLetras.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblLetras.ForeColor = System.Drawing.Color.FromArgb(CType(CType(94, Byte), Integer), CType(CType(94, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.LblLetras.Location = New System.Drawing.Point(20, 11)
        Me.LblLetras.Name = "LblLetras"
        Me.LblLetras.Size = New System.Drawing.Size(20, 128)
        Me.LblLetras.TabIndex = 7
        Me.LblLetras.Text = "E" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "R" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "P"
        Me.LblLetras.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.LblLetras.Visible = False
        '
        'lblServidor
        '
        Me.lblServidor.BackColor = System.Drawing.Color.White
        Me.lblServidor.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lblServidor.Font = New System.Drawing.Font("Century Gothic", 7.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblServidor.ForeColor = System.Drawing.Color.FromArgb(CType(CType(103, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(1, Byte), Integer))
        Me.lblServidor.Location = New System.Drawing.Point(12, 155)
        Me.lblServidor.Name = "lblServidor"
        Me.lblServidor.ReadOnly = True
        Me.lblServidor.Size = New System.Drawing.Size(262, 13)
        Me.lblServidor.TabIndex = 9
        Me.lblServidor.TabStop = False
        Me.lblServidor.Text = "Ver 2.18.06"
        '
        'lblMail
        '
        Me.lblMail.AutoSize = True
        Me.lblMail.BackColor = System.Drawing.Color.Transparent
        Me.lblMail.Font = New System.Drawing.Font("Century Gothic", 9.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMail.ForeColor = System.Drawing.Color.Gray
        Me.lblMail.Location = New System.Drawing.Point(12, 128)
        Me.lblMail.Name = "lblMail"
        Me.lblMail.Size = New System.Drawing.Size(212, 17)
        Me.lblMail.TabIndex = 6
        Me.lblMail.Text = "usuario@empresa.example"
        '
        'lblUsuario
        '
        Me.lblUsuario.AutoSize = True
        Me.lblUsuario.BackColor = System.Drawing.Color.Transparent
        Me.lblUsuario.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUsuario.ForeColor = System.Drawing.Color.Gray
        Me.lblUsuario.Location = New System.Drawing.Point(12, 108)
        Me.lblUsuario.Name = "lblUsuario"
        Me.lblUsuario.Size = New System.Drawing.Size(28, 17)
        Me.lblUsuario.TabIndex = 7
        Me.lblUsuario.Text = "US"
        '
        'lblNivel
        '
        Me.lblNivel.AutoSize = True
        Me.lblNivel.BackColor = System.Drawing.Color.Transparent
        Me.lblNivel.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNivel.ForeColor = System.Drawing.Color.Gray
        Me.lblNivel.Location = New System.Drawing.Point(12, 89)
        Me.lblNivel.Name = "lblNivel"
        Me.lblNivel.Size = New System.Drawing.Size(98, 17)
        Me.lblNivel.TabIndex = 8
        Me.lblNivel.Text = "Administrador"
        '
        'PictureBox2
        '
        Me.PictureBox2.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox2.Image = My.Resources.Resources.prclogo
        Me.PictureBox2.Location = New System.Drawing.Point(3, 1)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(271, 79)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox2.TabIndex = 1
        Me.PictureBox2.TabStop = False
        '
        'tmOcultarMenu
        '
        Me.tmOcultarMenu.Interval = 15
        '
        'tmMostrarMenu
        '
        Me.tmMostrarMenu.Interval = 5
        '
        'PanelMenu
        '
        Me.PanelMenu.AutoScroll = True
        Me.PanelMenu.BackColor = System.Drawing.Color.FromArgb(CType(CType(103, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(1, Byte), Integer))
        Me.PanelMenu.Controls.Add(Me.BtnSalir)
        Me.PanelMenu.Controls.Add(Me.PanelIT)
        Me.PanelMenu.Controls.Add(Me.BtnIT)
        Me.PanelMenu.Controls.Add(Me.PanelMisc)
        Me.PanelMenu.Controls.Add(Me.BtnMisc)
        Me.PanelMenu.Controls.Add(Me.PanelCAS)
        Me.PanelMenu.Controls.Add(Me.BtnCas)
        Me.PanelMenu.Controls.Add(Me.PanelEmpleados)
        Me.PanelMenu.Controls.Add(Me.BtnEmpleados)
        Me.PanelMenu.Controls.Add(Me.PanelCxP)
        Me.PanelMenu.Controls.Add(Me.BtnCuentasP)
        Me.PanelMenu.Controls.Add(Me.PanelCompras)
        Me.PanelMenu.Controls.Add(Me.BtnCompras)
        Me.PanelMenu.Controls.Add(Me.PanelCobra)
        Me.PanelMenu.Controls.Add(Me.BtnCobranza)
        Me.PanelMenu.Controls.Add(Me.PanelFact)
        Me.PanelMenu.Controls.Add(Me.BtnFacturacion)
        Me.PanelMenu.Controls.Add(Me.PanelMan)
        Me.PanelMenu.Controls.Add(Me.BtnManufactura)
        Me.PanelMenu.Location = New System.Drawing.Point(0, 227)
        Me.PanelMenu.Name = "PanelMenu"
        Me.PanelMenu.Size = New System.Drawing.Size(279, 500)
        Me.PanelMenu.TabIndex = 3
        '
        'BtnSalir
        '
        Me.BtnSalir.BackColor = System.Drawing.Color.FromArgb(CType(CType(103, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(1, Byte), Integer))
        Me.BtnSalir.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.BtnSalir.FlatAppearance.BorderSize = 0
        Me.BtnSalir.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(90, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(20, Byte), Integer))
        Me.BtnSalir.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(160, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.BtnSalir.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnSalir.Font = New System.Drawing.Font("Century Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnSalir.ForeColor = System.Drawing.Color.White
        Me.BtnSalir.Image = My.Resources.Resources.logout
        Me.BtnSalir.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnSalir.Location = New System.Drawing.Point(0, 1855)
        Me.BtnSalir.Name = "BtnSalir"
        Me.BtnSalir.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me.BtnSalir.Size = New System.Drawing.Size(262, 45)
        Me.BtnSalir.TabIndex = 57
        Me.BtnSalir.Text = "  Cerrar Sistema"
        Me.BtnSalir.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnSalir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.BtnSalir.UseVisualStyleBackColor = False
        '
        'PanelIT
        '
        Me.PanelIT.AutoSize = True
        Me.PanelIT.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.PanelIT.Controls.Add(Me.BtnITConfig)
        Me.PanelIT.Controls.Add(Me.BtnITControlAcc)
        Me.PanelIT.Controls.Add(Me.BtnITUsuarios)
        Me.PanelIT.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelIT.Location = New System.Drawing.Point(0, 1777)
        Me.PanelIT.Name = "PanelIT"
        Me.PanelIT.Size = New System.Drawing.Size(262, 78)
        Me.PanelIT.TabIndex = 56
        '
        'BtnITConfig
        '
        Me.BtnITConfig.BackColor = System.Drawing.Color.FromArgb(CType(CType(94, Byte), Integer), CType(CType(94, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.BtnITConfig.Dock = System.Windows.Forms.DockStyle.Top
        Me.BtnITConfig.FlatAppearance.BorderSize = 0
        Me.BtnITConfig.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(90, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(20, Byte), Integer))
        Me.BtnITConfig.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(160, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.BtnITConfig.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnITConfig.Font = New System.Drawing.Font("Century Gothic", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnITConfig.ForeColor = System.Drawing.Color.White
        Me.BtnITConfig.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnITConfig.Location = New System.Drawing.Point(0, 52)
        Me.BtnITConfig.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.BtnITConfig.Name = "BtnITConfig"
        Me.BtnITConfig.Padding = New System.Windows.Forms.Padding(35, 0, 0, 0)
        Me.BtnITConfig.Size = New System.Drawing.Size(262, 26)
        Me.BtnITConfig.TabIndex = 17
        Me.BtnITConfig.Text = "Configuración del Sistema"
        Me.BtnITConfig.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnITConfig.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.BtnITConfig.UseVisualStyleBackColor = False
        '
        'BtnITControlAcc
        '
        Me.BtnITControlAcc.BackColor = System.Drawing.Color.FromArgb(CType(CType(94, Byte), Integer), CType(CType(94, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.BtnITControlAcc.Dock = System.Windows.Forms.DockStyle.Top
        Me.BtnITControlAcc.FlatAppearance.BorderSize = 0
        Me.BtnITControlAcc.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(90, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(20, Byte), Integer))
        Me.BtnITControlAcc.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(160, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.BtnITControlAcc.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnITControlAcc.Font = New System.Drawing.Font("Century Gothic", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnITControlAcc.ForeColor = System.Drawing.Color.White
        Me.BtnITControlAcc.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnITControlAcc.Location = New System.Drawing.Point(0, 26)
        Me.BtnITControlAcc.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.BtnITControlAcc.Name = "BtnITControlAcc"
        Me.BtnITControlAcc.Padding = New System.Windows.Forms.Padding(35, 0, 0, 0)
        Me.BtnITControlAcc.Size = New System.Drawing.Size(262, 26)
        Me.BtnITControlAcc.TabIndex = 16
        Me.BtnITControlAcc.Text = "Control de accesos"
        Me.BtnITControlAcc.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnITControlAcc.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.BtnITControlAcc.UseVisualStyleBackColor = False
        '
        'BtnITUsuarios
        '
        Me.BtnITUsuarios.BackColor = System.Drawing.Color.FromArgb(CType(CType(94, Byte), Integer), CType(CType(94, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.BtnITUsuarios.Dock = System.Windows.Forms.DockStyle.Top
        Me.BtnITUsuarios.FlatAppearance.BorderSize = 0
        Me.BtnITUsuarios.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(90, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(20, Byte), Integer))
        Me.BtnITUsuarios.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(160, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.BtnITUsuarios.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnITUsuarios.Font = New System.Drawing.Font("Century Gothic", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnITUsuarios.ForeColor = System.Drawing.Color.White
        Me.BtnITUsuarios.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnITUsuarios.Location = New System.Drawing.Point(0, 0)
        Me.BtnITUsuarios.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.BtnITUsuarios.Name = "BtnITUsuarios"
        Me.BtnITUsuarios.Padding = New System.Windows.Forms.Padding(35, 0, 0, 0)
        Me.BtnITUsuarios.Size = New System.Drawing.Size(262, 26)
        Me.BtnITUsuarios.TabIndex = 15
        Me.BtnITUsuarios.Text = "Usuarios"
        Me.BtnITUsuarios.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnITUsuarios.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.BtnITUsuarios.UseVisualStyleBackColor = False
        '
        'BtnIT
        '
        Me.BtnIT.BackColor = System.Drawing.Color.FromArgb(CType(CType(103, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(1, Byte), Integer))
        Me.BtnIT.Dock = System.Windows.Forms.DockStyle.Top
        Me.BtnIT.FlatAppearance.BorderSize = 0
        Me.BtnIT.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(90, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(20, Byte), Integer))
        Me.BtnIT.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(160, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.BtnIT.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnIT.Font = New System.Drawing.Font("Century Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnIT.ForeColor = System.Drawing.Color.White
        Me.BtnIT.Image = My.Resources.Resources.engranaje
        Me.BtnIT.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnIT.Location = New System.Drawing.Point(0, 1732)
        Me.BtnIT.Name = "BtnIT"
        Me.BtnIT.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me.BtnIT.Size = New System.Drawing.Size(262, 45)
        Me.BtnIT.TabIndex = 55
        Me.BtnIT.Text = "  IT && Control de Accesos"
        Me.BtnIT.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnIT.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.BtnIT.UseVisualStyleBackColor = False
        '
        'PanelMisc
        '
        Me.PanelMisc.AutoSize = True
        Me.PanelMisc.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.PanelMisc.Controls.Add(Me.BtnMisc5)
        Me.PanelMisc.Controls.Add(Me.BtnMisc4)
        Me.PanelMisc.Controls.Add(Me.BtnMisc3)
        Me.PanelMisc.Controls.Add(Me.BtnMisc2)
        Me.PanelMisc.Controls.Add(Me.BtnEgresos)
        Me.PanelMisc.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelMisc.Location = New System.Drawing.Point(0, 1602)
        Me.PanelMisc.Name = "PanelMisc"
        Me.PanelMisc.Size = New System.Drawing.Size(262, 130)
        Me.PanelMisc.TabIndex = 54
        '
        'BtnMisc5
        '
        Me.BtnMisc5.BackColor = System.Drawing.Color.FromArgb(CType(CType(94, Byte), Integer), CType(CType(94, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.BtnMisc5.Dock = System.Windows.Forms.DockStyle.Top
        Me.BtnMisc5.FlatAppearance.BorderSize = 0
        Me.BtnMisc5.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(90, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(20, Byte), Integer))
        Me.BtnMisc5.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(160, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.BtnMisc5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnMisc5.Font = New System.Drawing.Font("Century Gothic", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnMisc5.ForeColor = System.Drawing.Color.White
        Me.BtnMisc5.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnMisc5.Location = New System.Drawing.Point(0, 104)
        Me.BtnMisc5.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.BtnMisc5.Name = "BtnMisc5"
        Me.BtnMisc5.Padding = New System.Windows.Forms.Padding(35, 0, 0, 0)
        Me.BtnMisc5.Size = New System.Drawing.Size(262, 26)
        Me.BtnMisc5.TabIndex = 19
        Me.BtnMisc5.Text = "..."
        Me.BtnMisc5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnMisc5.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.BtnMisc5.UseVisualStyleBackColor = False
        '
        'BtnMisc4
        '
        Me.BtnMisc4.BackColor = System.Drawing.Color.FromArgb(CType(CType(94, Byte), Integer), CType(CType(94, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.BtnMisc4.Dock = System.Windows.Forms.DockStyle.Top
        Me.BtnMisc4.FlatAppearance.BorderSize = 0
        Me.BtnMisc4.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(90, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(20, Byte), Integer))
        Me.BtnMisc4.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(160, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.BtnMisc4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnMisc4.Font = New System.Drawing.Font("Century Gothic", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnMisc4.ForeColor = System.Drawing.Color.White
        Me.BtnMisc4.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnMisc4.Location = New System.Drawing.Point(0, 78)
        Me.BtnMisc4.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.BtnMisc4.Name = "BtnMisc4"
        Me.BtnMisc4.Padding = New System.Windows.Forms.Padding(35, 0, 0, 0)
        Me.BtnMisc4.Size = New System.Drawing.Size(262, 26)
        Me.BtnMisc4.TabIndex = 18
        Me.BtnMisc4.Text = "..."
        Me.BtnMisc4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnMisc4.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.BtnMisc4.UseVisualStyleBackColor = False
        '
        'BtnMisc3
        '
        Me.BtnMisc3.BackColor = System.Drawing.Color.FromArgb(CType(CType(94, Byte), Integer), CType(CType(94, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.BtnMisc3.Dock = System.Windows.Forms.DockStyle.Top
        Me.BtnMisc3.FlatAppearance.BorderSize = 0
        Me.BtnMisc3.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(90, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(20, Byte), Integer))
        Me.BtnMisc3.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(160, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.BtnMisc3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnMisc3.Font = New System.Drawing.Font("Century Gothic", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnMisc3.ForeColor = System.Drawing.Color.White
        Me.BtnMisc3.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnMisc3.Location = New System.Drawing.Point(0, 52)
        Me.BtnMisc3.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.BtnMisc3.Name = "BtnMisc3"
        Me.BtnMisc3.Padding = New System.Windows.Forms.Padding(35, 0, 0, 0)
        Me.BtnMisc3.Size = New System.Drawing.Size(262, 26)
        Me.BtnMisc3.TabIndex = 17
        Me.BtnMisc3.Text = "..."
        Me.BtnMisc3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnMisc3.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.BtnMisc3.UseVisualStyleBackColor = False
        '
        'BtnMisc2
        '
        Me.BtnMisc2.BackColor = System.Drawing.Color.FromArgb(CType(CType(94, Byte), Integer), CType(CType(94, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.BtnMisc2.Dock = System.Windows.Forms.DockStyle.Top
        Me.BtnMisc2.FlatAppearance.BorderSize = 0
        Me.BtnMisc2.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(90, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(20, Byte), Integer))
        Me.BtnMisc2.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(160, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.BtnMisc2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnMisc2.Font = New System.Drawing.Font("Century Gothic", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnMisc2.ForeColor = System.Drawing.Color.White
        Me.BtnMisc2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnMisc2.Location = New System.Drawing.Point(0, 26)
        Me.BtnMisc2.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.BtnMisc2.Name = "BtnMisc2"
        Me.BtnMisc2.Padding = New System.Windows.Forms.Padding(35, 0, 0, 0)
        Me.BtnMisc2.Size = New System.Drawing.Size(262, 26)
        Me.BtnMisc2.TabIndex = 16
        Me.BtnMisc2.Text = "..."
        Me.BtnMisc2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnMisc2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.BtnMisc2.UseVisualStyleBackColor = False
        '
        'BtnEgresos
        '
        Me.BtnEgresos.BackColor = System.Drawing.Color.FromArgb(CType(CType(94, Byte), Integer), CType(CType(94, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.BtnEgresos.Dock = System.Windows.Forms.DockStyle.Top
        Me.BtnEgresos.FlatAppearance.BorderSize = 0
        Me.BtnEgresos.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(90, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(20, Byte), Integer))
        Me.BtnEgresos.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(160, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.BtnEgresos.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnEgresos.Font = New System.Drawing.Font("Century Gothic", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnEgresos.ForeColor = System.Drawing.Color.White
        Me.BtnEgresos.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnEgresos.Location = New System.Drawing.Point(0, 0)
        Me.BtnEgresos.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.BtnEgresos.Name = "BtnEgresos"
        Me.BtnEgresos.Padding = New System.Windows.Forms.Padding(35, 0, 0, 0)
        Me.BtnEgresos.Size = New System.Drawing.Size(262, 26)
        Me.BtnEgresos.TabIndex = 15
        Me.BtnEgresos.Text = "Gastos Globales - EGRESOS"
        Me.BtnEgresos.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnEgresos.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.BtnEgresos.UseVisualStyleBackColor = False
        '
        'BtnMisc
        '
        Me.BtnMisc.BackColor = System.Drawing.Color.FromArgb(CType(CType(103, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(1, Byte), Integer))
        Me.BtnMisc.Dock = System.Windows.Forms.DockStyle.Top
        Me.BtnMisc.FlatAppearance.BorderSize = 0
        Me.BtnMisc.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(90, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(20, Byte), Integer))
        Me.BtnMisc.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(160, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.BtnMisc.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnMisc.Font = New System.Drawing.Font("Century Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnMisc.ForeColor = System.Drawing.Color.White
        Me.BtnMisc.Image = My.Resources.Resources.menu
        Me.BtnMisc.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnMisc.Location = New System.Drawing.Point(0, 1557)
        Me.BtnMisc.Name = "BtnMisc"
        Me.BtnMisc.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me.BtnMisc.Size = New System.Drawing.Size(262, 45)
        Me.BtnMisc.TabIndex = 53
        Me.BtnMisc.Text = "  Resultados"
        Me.BtnMisc.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnMisc.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.BtnMisc.UseVisualStyleBackColor = False
        '
        'PanelCAS
        '
        Me.PanelCAS.AutoSize = True
        Me.PanelCAS.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.PanelCAS.Controls.Add(Me.BtnCASSemAnual)
        Me.PanelCAS.Controls.Add(Me.BtnCASCheqsGlob)
        Me.PanelCAS.Controls.Add(Me.BtnCASAcreditaHor)
        Me.PanelCAS.Controls.Add(Me.BtnCASRegDir)
        Me.PanelCAS.Controls.Add(Me.BtnCASHorasTrab)
        Me.PanelCAS.Controls.Add(Me.BtnCASCalculo)
        Me.PanelCAS.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelCAS.Location = New System.Drawing.Point(0, 1401)
        Me.PanelCAS.Name = "PanelCAS"
        Me.PanelCAS.Size = New System.Drawing.Size(262, 156)
        Me.PanelCAS.TabIndex = 52
        '
        'BtnCASSemAnual
        '
        Me.BtnCASSemAnual.BackColor = System.Drawing.Color.FromArgb(CType(CType(94, Byte), Integer), CType(CType(94, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.BtnCASSemAnual.Dock = System.Windows.Forms.DockStyle.Top
        Me.BtnCASSemAnual.FlatAppearance.BorderSize = 0
        Me.BtnCASSemAnual.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(90, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(20, Byte), Integer))
        Me.BtnCASSemAnual.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(160, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.BtnCASSemAnual.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnCASSemAnual.Font = New System.Drawing.Font("Century Gothic", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnCASSemAnual.ForeColor = System.Drawing.Color.White
        Me.BtnCASSemAnual.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnCASSemAnual.Location = New System.Drawing.Point(0, 130)
        Me.BtnCASSemAnual.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.BtnCASSemAnual.Name = "BtnCASSemAnual"
        Me.BtnCASSemAnual.Padding = New System.Windows.Forms.Padding(35, 0, 0, 0)
        Me.BtnCASSemAnual.Size = New System.Drawing.Size(262, 26)
        Me.BtnCASSemAnual.TabIndex = 20
        Me.BtnCASSemAnual.Text = "Creación Semanas Anual"
        Me.BtnCASSemAnual.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnCASSemAnual.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.BtnCASSemAnual.UseVisualStyleBackColor = False
        '
        'BtnCASCheqsGlob
        '
        Me.BtnCASCheqsGlob.BackColor = System.Drawing.Color.FromArgb(CType(CType(94, Byte), Integer), CType(CType(94, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.BtnCASCheqsGlob.Dock = System.Windows.Forms.DockStyle.Top
        Me.BtnCASCheqsGlob.FlatAppearance.BorderSize = 0
        Me.BtnCASCheqsGlob.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(90, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(20, Byte), Integer))
        Me.BtnCASCheqsGlob.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(160, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.BtnCASCheqsGlob.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnCASCheqsGlob.Font = New System.Drawing.Font("Century Gothic", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnCASCheqsGlob.ForeColor = System.Drawing.Color.White
        Me.BtnCASCheqsGlob.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnCASCheqsGlob.Location = New System.Drawing.Point(0, 104)
        Me.BtnCASCheqsGlob.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.BtnCASCheqsGlob.Name = "BtnCASCheqsGlob"
        Me.BtnCASCheqsGlob.Padding = New System.Windows.Forms.Padding(35, 0, 0, 0)
        Me.BtnCASCheqsGlob.Size = New System.Drawing.Size(262, 26)
        Me.BtnCASCheqsGlob.TabIndex = 19
        Me.BtnCASCheqsGlob.Text = "Checadas Globales"
        Me.BtnCASCheqsGlob.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnCASCheqsGlob.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.BtnCASCheqsGlob.UseVisualStyleBackColor = False
        '
        'BtnCASAcreditaHor
        '
        Me.BtnCASAcreditaHor.BackColor = System.Drawing.Color.FromArgb(CType(CType(94, Byte), Integer), CType(CType(94, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.BtnCASAcreditaHor.Dock = System.Windows.Forms.DockStyle.Top
        Me.BtnCASAcreditaHor.FlatAppearance.BorderSize = 0
        Me.BtnCASAcreditaHor.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(90, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(20, Byte), Integer))
        Me.BtnCASAcreditaHor.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(160, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.BtnCASAcreditaHor.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnCASAcreditaHor.Font = New System.Drawing.Font("Century Gothic", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnCASAcreditaHor.ForeColor = System.Drawing.Color.White
        Me.BtnCASAcreditaHor.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnCASAcreditaHor.Location = New System.Drawing.Point(0, 78)
        Me.BtnCASAcreditaHor.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.BtnCASAcreditaHor.Name = "BtnCASAcreditaHor"
        Me.BtnCASAcreditaHor.Padding = New System.Windows.Forms.Padding(35, 0, 0, 0)
        Me.BtnCASAcreditaHor.Size = New System.Drawing.Size(262, 26)
        Me.BtnCASAcreditaHor.TabIndex = 18
        Me.BtnCASAcreditaHor.Text = "Acreditación de Horas"
        Me.BtnCASAcreditaHor.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnCASAcreditaHor.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.BtnCASAcreditaHor.UseVisualStyleBackColor = False
        '
        'BtnCASRegDir
        '
        Me.BtnCASRegDir.BackColor = System.Drawing.Color.FromArgb(CType(CType(94, Byte), Integer), CType(CType(94, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.BtnCASRegDir.Dock = System.Windows.Forms.DockStyle.Top
        Me.BtnCASRegDir.FlatAppearance.BorderSize = 0
        Me.BtnCASRegDir.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(90, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(20, Byte), Integer))
        Me.BtnCASRegDir.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(160, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.BtnCASRegDir.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnCASRegDir.Font = New System.Drawing.Font("Century Gothic", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnCASRegDir.ForeColor = System.Drawing.Color.White
        Me.BtnCASRegDir.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnCASRegDir.Location = New System.Drawing.Point(0, 52)
        Me.BtnCASRegDir.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.BtnCASRegDir.Name = "BtnCASRegDir"
        Me.BtnCASRegDir.Padding = New System.Windows.Forms.Padding(35, 0, 0, 0)
        Me.BtnCASRegDir.Size = New System.Drawing.Size(262, 26)
        Me.BtnCASRegDir.TabIndex = 17
        Me.BtnCASRegDir.Text = "Registros directos"
        Me.BtnCASRegDir.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnCASRegDir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.BtnCASRegDir.UseVisualStyleBackColor = False
        '
        'BtnCASHorasTrab
        '
        Me.BtnCASHorasTrab.BackColor = System.Drawing.Color.FromArgb(CType(CType(94, Byte), Integer), CType(CType(94, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.BtnCASHorasTrab.Dock = System.Windows.Forms.DockStyle.Top
        Me.BtnCASHorasTrab.FlatAppearance.BorderSize = 0
        Me.BtnCASHorasTrab.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(90, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(20, Byte), Integer))
        Me.BtnCASHorasTrab.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(160, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.BtnCASHorasTrab.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnCASHorasTrab.Font = New System.Drawing.Font("Century Gothic", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnCASHorasTrab.ForeColor = System.Drawing.Color.White
        Me.BtnCASHorasTrab.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnCASHorasTrab.Location = New System.Drawing.Point(0, 26)
        Me.BtnCASHorasTrab.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.BtnCASHorasTrab.Name = "BtnCASHorasTrab"
        Me.BtnCASHorasTrab.Padding = New System.Windows.Forms.Padding(35, 0, 0, 0)
        Me.BtnCASHorasTrab.Size = New System.Drawing.Size(262, 26)
        Me.BtnCASHorasTrab.TabIndex = 16
        Me.BtnCASHorasTrab.Text = "Reporte Horas Trabajadas"
        Me.BtnCASHorasTrab.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnCASHorasTrab.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.BtnCASHorasTrab.UseVisualStyleBackColor = False
        '
        'BtnCASCalculo
        '
        Me.BtnCASCalculo.BackColor = System.Drawing.Color.FromArgb(CType(CType(94, Byte), Integer), CType(CType(94, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.BtnCASCalculo.Dock = System.Windows.Forms.DockStyle.Top
        Me.BtnCASCalculo.FlatAppearance.BorderSize = 0
        Me.BtnCASCalculo.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(90, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(20, Byte), Integer))
        Me.BtnCASCalculo.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(160, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.BtnCASCalculo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnCASCalculo.Font = New System.Drawing.Font("Century Gothic", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnCASCalculo.ForeColor = System.Drawing.Color.White
        Me.BtnCASCalculo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnCASCalculo.Location = New System.Drawing.Point(0, 0)
        Me.BtnCASCalculo.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.BtnCASCalculo.Name = "BtnCASCalculo"
        Me.BtnCASCalculo.Padding = New System.Windows.Forms.Padding(35, 0, 0, 0)
        Me.BtnCASCalculo.Size = New System.Drawing.Size(262, 26)
        Me.BtnCASCalculo.TabIndex = 15
        Me.BtnCASCalculo.Text = "Cálculo de Tarjetas"
        Me.BtnCASCalculo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnCASCalculo.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.BtnCASCalculo.UseVisualStyleBackColor = False
        '
        'BtnCas
        '
        Me.BtnCas.BackColor = System.Drawing.Color.FromArgb(CType(CType(103, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(1, Byte), Integer))
        Me.BtnCas.Dock = System.Windows.Forms.DockStyle.Top
        Me.BtnCas.FlatAppearance.BorderSize = 0
        Me.BtnCas.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(90, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(20, Byte), Integer))
        Me.BtnCas.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(160, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.BtnCas.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnCas.Font = New System.Drawing.Font("Century Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnCas.ForeColor = System.Drawing.Color.White
        Me.BtnCas.Image = My.Resources.Resources.Cas
        Me.BtnCas.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnCas.Location = New System.Drawing.Point(0, 1356)
        Me.BtnCas.Name = "BtnCas"
        Me.BtnCas.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me.BtnCas.Size = New System.Drawing.Size(262, 45)
        Me.BtnCas.TabIndex = 51
        Me.BtnCas.Text = "  CAS"
        Me.BtnCas.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnCas.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.BtnCas.UseVisualStyleBackColor = False
        Me.BtnCas.Visible = False
        '
        'PanelEmpleados
        '
        Me.PanelEmpleados.AutoSize = True
        Me.PanelEmpleados.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.PanelEmpleados.Controls.Add(Me.BtnEmpEQP)
        Me.PanelEmpleados.Controls.Add(Me.BtnEmpGafetes)
        Me.PanelEmpleados.Controls.Add(Me.BtnEmpIncidencias)
        Me.PanelEmpleados.Controls.Add(Me.BtnEmpVacaciones)
        Me.PanelEmpleados.Controls.Add(Me.BtnEmpAntiguedad)
        Me.PanelEmpleados.Controls.Add(Me.BtnEmpHistoEmp)
        Me.PanelEmpleados.Controls.Add(Me.BtnEmpCatEmp)
        Me.PanelEmpleados.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelEmpleados.Location = New System.Drawing.Point(0, 1174)
        Me.PanelEmpleados.Name = "PanelEmpleados"
        Me.PanelEmpleados.Size = New System.Drawing.Size(262, 182)
        Me.PanelEmpleados.TabIndex = 50
        '
        'BtnEmpEQP
        '
        Me.BtnEmpEQP.BackColor = System.Drawing.Color.FromArgb(CType(CType(94, Byte), Integer), CType(CType(94, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.BtnEmpEQP.Dock = System.Windows.Forms.DockStyle.Top
        Me.BtnEmpEQP.FlatAppearance.BorderSize = 0
        Me.BtnEmpEQP.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(90, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(20, Byte), Integer))
        Me.BtnEmpEQP.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(160, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.BtnEmpEQP.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnEmpEQP.Font = New System.Drawing.Font("Century Gothic", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnEmpEQP.ForeColor = System.Drawing.Color.White
        Me.BtnEmpEQP.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnEmpEQP.Location = New System.Drawing.Point(0, 156)
        Me.BtnEmpEQP.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.BtnEmpEQP.Name = "BtnEmpEQP"
        Me.BtnEmpEQP.Padding = New System.Windows.Forms.Padding(35, 0, 0, 0)
        Me.BtnEmpEQP.Size = New System.Drawing.Size(262, 26)
        Me.BtnEmpEQP.TabIndex = 21
        Me.BtnEmpEQP.Text = "Equipo de Protección"
        Me.BtnEmpEQP.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnEmpEQP.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.BtnEmpEQP.UseVisualStyleBackColor = False
        '
        'BtnEmpGafetes
        '
        Me.BtnEmpGafetes.BackColor = System.Drawing.Color.FromArgb(CType(CType(94, Byte), Integer), CType(CType(94, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.BtnEmpGafetes.Dock = System.Windows.Forms.DockStyle.Top
        Me.BtnEmpGafetes.FlatAppearance.BorderSize = 0
        Me.BtnEmpGafetes.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(90, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(20, Byte), Integer))
        Me.BtnEmpGafetes.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(160, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.BtnEmpGafetes.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnEmpGafetes.Font = New System.Drawing.Font("Century Gothic", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnEmpGafetes.ForeColor = System.Drawing.Color.White
        Me.BtnEmpGafetes.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnEmpGafetes.Location = New System.Drawing.Point(0, 130)
        Me.BtnEmpGafetes.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.BtnEmpGafetes.Name = "BtnEmpGafetes"
        Me.BtnEmpGafetes.Padding = New System.Windows.Forms.Padding(35, 0, 0, 0)
        Me.BtnEmpGafetes.Size = New System.Drawing.Size(262, 26)
        Me.BtnEmpGafetes.TabIndex = 20
        Me.BtnEmpGafetes.Text = "Impresión Global Gafetes"
        Me.BtnEmpGafetes.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnEmpGafetes.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.BtnEmpGafetes.UseVisualStyleBackColor = False
        '
        'BtnEmpIncidencias
        '
        Me.BtnEmpIncidencias.BackColor = System.Drawing.Color.FromArgb(CType(CType(94, Byte), Integer), CType(CType(94, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.BtnEmpIncidencias.Dock = System.Windows.Forms.DockStyle.Top
        Me.BtnEmpIncidencias.FlatAppearance.BorderSize = 0
        Me.BtnEmpIncidencias.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(90, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(20, Byte), Integer))
        Me.BtnEmpIncidencias.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(160, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.BtnEmpIncidencias.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnEmpIncidencias.Font = New System.Drawing.Font("Century Gothic", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnEmpIncidencias.ForeColor = System.Drawing.Color.White
        Me.BtnEmpIncidencias.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnEmpIncidencias.Location = New System.Drawing.Point(0, 104)
        Me.BtnEmpIncidencias.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.BtnEmpIncidencias.Name = "BtnEmpIncidencias"
        Me.BtnEmpIncidencias.Padding = New System.Windows.Forms.Padding(35, 0, 0, 0)
        Me.BtnEmpIncidencias.Size = New System.Drawing.Size(262, 26)
        Me.BtnEmpIncidencias.TabIndex = 19
        Me.BtnEmpIncidencias.Text = "Captura de Incidencias"
        Me.BtnEmpIncidencias.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnEmpIncidencias.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.BtnEmpIncidencias.UseVisualStyleBackColor = False
        '
        'BtnEmpVacaciones
        '
        Me.BtnEmpVacaciones.BackColor = System.Drawing.Color.FromArgb(CType(CType(94, Byte), Integer), CType(CType(94, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.BtnEmpVacaciones.Dock = System.Windows.Forms.DockStyle.Top
        Me.BtnEmpVacaciones.FlatAppearance.BorderSize = 0
        Me.BtnEmpVacaciones.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(90, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(20, Byte), Integer))
        Me.BtnEmpVacaciones.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(160, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.BtnEmpVacaciones.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnEmpVacaciones.Font = New System.Drawing.Font("Century Gothic", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnEmpVacaciones.ForeColor = System.Drawing.Color.White
        Me.BtnEmpVacaciones.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnEmpVacaciones.Location = New System.Drawing.Point(0, 78)
        Me.BtnEmpVacaciones.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.BtnEmpVacaciones.Name = "BtnEmpVacaciones"
        Me.BtnEmpVacaciones.Padding = New System.Windows.Forms.Padding(35, 0, 0, 0)
        Me.BtnEmpVacaciones.Size = New System.Drawing.Size(262, 26)
        Me.BtnEmpVacaciones.TabIndex = 18
        Me.BtnEmpVacaciones.Text = "Vacaciones"
        Me.BtnEmpVacaciones.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnEmpVacaciones.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.BtnEmpVacaciones.UseVisualStyleBackColor = False
        '
        'BtnEmpAntiguedad
        '
        Me.BtnEmpAntiguedad.BackColor = System.Drawing.Color.FromArgb(CType(CType(94, Byte), Integer), CType(CType(94, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.BtnEmpAntiguedad.Dock = System.Windows.Forms.DockStyle.Top
        Me.BtnEmpAntiguedad.FlatAppearance.BorderSize = 0
        Me.BtnEmpAntiguedad.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(90, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(20, Byte), Integer))
        Me.BtnEmpAntiguedad.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(160, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.BtnEmpAntiguedad.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnEmpAntiguedad.Font = New System.Drawing.Font("Century Gothic", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnEmpAntiguedad.ForeColor = System.Drawing.Color.White
        Me.BtnEmpAntiguedad.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnEmpAntiguedad.Location = New System.Drawing.Point(0, 52)
        Me.BtnEmpAntiguedad.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.BtnEmpAntiguedad.Name = "BtnEmpAntiguedad"
        Me.BtnEmpAntiguedad.Padding = New System.Windows.Forms.Padding(35, 0, 0, 0)
        Me.BtnEmpAntiguedad.Size = New System.Drawing.Size(262, 26)
        Me.BtnEmpAntiguedad.TabIndex = 17
        Me.BtnEmpAntiguedad.Text = "Antiguedad && Edad"
        Me.BtnEmpAntiguedad.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnEmpAntiguedad.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.BtnEmpAntiguedad.UseVisualStyleBackColor = False
        '
        'BtnEmpHistoEmp
        '
        Me.BtnEmpHistoEmp.BackColor = System.Drawing.Color.FromArgb(CType(CType(94, Byte), Integer), CType(CType(94, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.BtnEmpHistoEmp.Dock = System.Windows.Forms.DockStyle.Top
        Me.BtnEmpHistoEmp.FlatAppearance.BorderSize = 0
        Me.BtnEmpHistoEmp.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(90, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(20, Byte), Integer))
        Me.BtnEmpHistoEmp.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(160, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.BtnEmpHistoEmp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnEmpHistoEmp.Font = New System.Drawing.Font("Century Gothic", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnEmpHistoEmp.ForeColor = System.Drawing.Color.White
        Me.BtnEmpHistoEmp.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnEmpHistoEmp.Location = New System.Drawing.Point(0, 26)
        Me.BtnEmpHistoEmp.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.BtnEmpHistoEmp.Name = "BtnEmpHistoEmp"
        Me.BtnEmpHistoEmp.Padding = New System.Windows.Forms.Padding(35, 0, 0, 0)
        Me.BtnEmpHistoEmp.Size = New System.Drawing.Size(262, 26)
        Me.BtnEmpHistoEmp.TabIndex = 16
        Me.BtnEmpHistoEmp.Text = "Listado/Reporteo Empleados"
        Me.BtnEmpHistoEmp.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnEmpHistoEmp.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.BtnEmpHistoEmp.UseVisualStyleBackColor = False
        '
        'BtnEmpCatEmp
        '
        Me.BtnEmpCatEmp.BackColor = System.Drawing.Color.FromArgb(CType(CType(94, Byte), Integer), CType(CType(94, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.BtnEmpCatEmp.Dock = System.Windows.Forms.DockStyle.Top
        Me.BtnEmpCatEmp.FlatAppearance.BorderSize = 0
        Me.BtnEmpCatEmp.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(90, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(20, Byte), Integer))
        Me.BtnEmpCatEmp.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(160, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.BtnEmpCatEmp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnEmpCatEmp.Font = New System.Drawing.Font("Century Gothic", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnEmpCatEmp.ForeColor = System.Drawing.Color.White
        Me.BtnEmpCatEmp.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnEmpCatEmp.Location = New System.Drawing.Point(0, 0)
        Me.BtnEmpCatEmp.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.BtnEmpCatEmp.Name = "BtnEmpCatEmp"
        Me.BtnEmpCatEmp.Padding = New System.Windows.Forms.Padding(35, 0, 0, 0)
        Me.BtnEmpCatEmp.Size = New System.Drawing.Size(262, 26)
        Me.BtnEmpCatEmp.TabIndex = 15
        Me.BtnEmpCatEmp.Text = "Catálogo empleados"
        Me.BtnEmpCatEmp.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnEmpCatEmp.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.BtnEmpCatEmp.UseVisualStyleBackColor = False
        '
        'BtnEmpleados
        '
        Me.BtnEmpleados.BackColor = System.Drawing.Color.FromArgb(CType(CType(103, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(1, Byte), Integer))
        Me.BtnEmpleados.Dock = System.Windows.Forms.DockStyle.Top
        Me.BtnEmpleados.FlatAppearance.BorderSize = 0
        Me.BtnEmpleados.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(90, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(20, Byte), Integer))
        Me.BtnEmpleados.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(160, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.BtnEmpleados.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnEmpleados.Font = New System.Drawing.Font("Century Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnEmpleados.ForeColor = System.Drawing.Color.White
        Me.BtnEmpleados.Image = My.Resources.Resources.emple
        Me.BtnEmpleados.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnEmpleados.Location = New System.Drawing.Point(0, 1129)
        Me.BtnEmpleados.Name = "BtnEmpleados"
        Me.BtnEmpleados.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me.BtnEmpleados.Size = New System.Drawing.Size(262, 45)
        Me.BtnEmpleados.TabIndex = 49
        Me.BtnEmpleados.Text = "  Gestión de Empleados"
        Me.BtnEmpleados.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnEmpleados.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.BtnEmpleados.UseVisualStyleBackColor = False
        Me.BtnEmpleados.Visible = False
        '
        'PanelCxP
        '
        Me.PanelCxP.AutoSize = True
        Me.PanelCxP.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.PanelCxP.Controls.Add(Me.BtnSemanas)
        Me.PanelCxP.Controls.Add(Me.BtnCXP4)
        Me.PanelCxP.Controls.Add(Me.BtnAppPagos)
        Me.PanelCxP.Controls.Add(Me.BtnContraRList)
        Me.PanelCxP.Controls.Add(Me.BtnContraR)
        Me.PanelCxP.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelCxP.Location = New System.Drawing.Point(0, 1005)
        Me.PanelCxP.Name = "PanelCxP"
        Me.PanelCxP.Size = New System.Drawing.Size(262, 124)
        Me.PanelCxP.TabIndex = 48
        '
        'BtnSemanas
        '
        Me.BtnSemanas.BackColor = System.Drawing.Color.FromArgb(CType(CType(94, Byte), Integer), CType(CType(94, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.BtnSemanas.Dock = System.Windows.Forms.DockStyle.Top
        Me.BtnSemanas.FlatAppearance.BorderSize = 0
        Me.BtnSemanas.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(90, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(20, Byte), Integer))
        Me.BtnSemanas.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(160, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.BtnSemanas.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnSemanas.Font = New System.Drawing.Font("Century Gothic", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnSemanas.ForeColor = System.Drawing.Color.White
        Me.BtnSemanas.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnSemanas.Location = New System.Drawing.Point(0, 98)
        Me.BtnSemanas.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.BtnSemanas.Name = "BtnSemanas"
        Me.BtnSemanas.Padding = New System.Windows.Forms.Padding(35, 0, 0, 0)
        Me.BtnSemanas.Size = New System.Drawing.Size(262, 26)
        Me.BtnSemanas.TabIndex = 19
        Me.BtnSemanas.Text = "Creación semanas anual"
        Me.BtnSemanas.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnSemanas.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.BtnSemanas.UseVisualStyleBackColor = False
        '
        'BtnCXP4
        '
        Me.BtnCXP4.BackColor = System.Drawing.Color.FromArgb(CType(CType(94, Byte), Integer), CType(CType(94, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.BtnCXP4.Dock = System.Windows.Forms.DockStyle.Top
        Me.BtnCXP4.FlatAppearance.BorderSize = 0
        Me.BtnCXP4.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(90, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(20, Byte), Integer))
        Me.BtnCXP4.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(160, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.BtnCXP4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnCXP4.Font = New System.Drawing.Font("Century Gothic", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnCXP4.ForeColor = System.Drawing.Color.White
        Me.BtnCXP4.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnCXP4.Location = New System.Drawing.Point(0, 78)
        Me.BtnCXP4.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.BtnCXP4.Name = "BtnCXP4"
        Me.BtnCXP4.Padding = New System.Windows.Forms.Padding(35, 0, 0, 0)
        Me.BtnCXP4.Size = New System.Drawing.Size(262, 20)
        Me.BtnCXP4.TabIndex = 18
        Me.BtnCXP4.TabStop = False
        Me.BtnCXP4.Text = "--------------------------------------------"
        Me.BtnCXP4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnCXP4.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.BtnCXP4.UseVisualStyleBackColor = False
        '
        'BtnAppPagos
        '
        Me.BtnAppPagos.BackColor = System.Drawing.Color.FromArgb(CType(CType(94, Byte), Integer), CType(CType(94, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.BtnAppPagos.Dock = System.Windows.Forms.DockStyle.Top
        Me.BtnAppPagos.FlatAppearance.BorderSize = 0
        Me.BtnAppPagos.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(90, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(20, Byte), Integer))
        Me.BtnAppPagos.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(160, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.BtnAppPagos.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnAppPagos.Font = New System.Drawing.Font("Century Gothic", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnAppPagos.ForeColor = System.Drawing.Color.White
        Me.BtnAppPagos.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnAppPagos.Location = New System.Drawing.Point(0, 52)
        Me.BtnAppPagos.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.BtnAppPagos.Name = "BtnAppPagos"
        Me.BtnAppPagos.Padding = New System.Windows.Forms.Padding(35, 0, 0, 0)
        Me.BtnAppPagos.Size = New System.Drawing.Size(262, 26)
        Me.BtnAppPagos.TabIndex = 17
        Me.BtnAppPagos.Text = "Aplicación de Pagos"
        Me.BtnAppPagos.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnAppPagos.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.BtnAppPagos.UseVisualStyleBackColor = False
        '
        'BtnContraRList
        '
        Me.BtnContraRList.BackColor = System.Drawing.Color.FromArgb(CType(CType(94, Byte), Integer), CType(CType(94, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.BtnContraRList.Dock = System.Windows.Forms.DockStyle.Top
        Me.BtnContraRList.FlatAppearance.BorderSize = 0
        Me.BtnContraRList.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(90, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(20, Byte), Integer))
        Me.BtnContraRList.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(160, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.BtnContraRList.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnContraRList.Font = New System.Drawing.Font("Century Gothic", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnContraRList.ForeColor = System.Drawing.Color.White
        Me.BtnContraRList.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnContraRList.Location = New System.Drawing.Point(0, 26)
        Me.BtnContraRList.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.BtnContraRList.Name = "BtnContraRList"
        Me.BtnContraRList.Padding = New System.Windows.Forms.Padding(35, 0, 0, 0)
        Me.BtnContraRList.Size = New System.Drawing.Size(262, 26)
        Me.BtnContraRList.TabIndex = 16
        Me.BtnContraRList.Text = "Documentos x Pagar"
        Me.BtnContraRList.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnContraRList.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.BtnContraRList.UseVisualStyleBackColor = False
        '
        'BtnContraR
        '
        Me.BtnContraR.BackColor = System.Drawing.Color.FromArgb(CType(CType(94, Byte), Integer), CType(CType(94, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.BtnContraR.Dock = System.Windows.Forms.DockStyle.Top
        Me.BtnContraR.FlatAppearance.BorderSize = 0
        Me.BtnContraR.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(90, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(20, Byte), Integer))
        Me.BtnContraR.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(160, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.BtnContraR.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnContraR.Font = New System.Drawing.Font("Century Gothic", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnContraR.ForeColor = System.Drawing.Color.White
        Me.BtnContraR.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnContraR.Location = New System.Drawing.Point(0, 0)
        Me.BtnContraR.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.BtnContraR.Name = "BtnContraR"
        Me.BtnContraR.Padding = New System.Windows.Forms.Padding(35, 0, 0, 0)
        Me.BtnContraR.Size = New System.Drawing.Size(262, 26)
        Me.BtnContraR.TabIndex = 15
        Me.BtnContraR.Text = "Contra-Recibos"
        Me.BtnContraR.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnContraR.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.BtnContraR.UseVisualStyleBackColor = False
        '
        'BtnCuentasP
        '
        Me.BtnCuentasP.BackColor = System.Drawing.Color.FromArgb(CType(CType(103, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(1, Byte), Integer))
        Me.BtnCuentasP.Dock = System.Windows.Forms.DockStyle.Top
        Me.BtnCuentasP.FlatAppearance.BorderSize = 0
        Me.BtnCuentasP.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(90, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(20, Byte), Integer))
        Me.BtnCuentasP.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(160, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.BtnCuentasP.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnCuentasP.Font = New System.Drawing.Font("Century Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnCuentasP.ForeColor = System.Drawing.Color.White
        Me.BtnCuentasP.Image = My.Resources.Resources.cuentasxpag
        Me.BtnCuentasP.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnCuentasP.Location = New System.Drawing.Point(0, 960)
        Me.BtnCuentasP.Name = "BtnCuentasP"
        Me.BtnCuentasP.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me.BtnCuentasP.Size = New System.Drawing.Size(262, 45)
        Me.BtnCuentasP.TabIndex = 45
        Me.BtnCuentasP.Text = "  Cuentas x Pagar"
        Me.BtnCuentasP.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnCuentasP.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.BtnCuentasP.UseVisualStyleBackColor = False
        '
        'PanelCompras
        '
        Me.PanelCompras.AutoSize = True
        Me.PanelCompras.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.PanelCompras.Controls.Add(Me.Button10)
        Me.PanelCompras.Controls.Add(Me.Button9)
        Me.PanelCompras.Controls.Add(Me.Button8)
        Me.PanelCompras.Controls.Add(Me.Button7)
        Me.PanelCompras.Controls.Add(Me.Button6)
        Me.PanelCompras.Controls.Add(Me.Button5)
        Me.PanelCompras.Controls.Add(Me.BtnCatArt)
        Me.PanelCompras.Controls.Add(Me.BtnCatProve)
        Me.PanelCompras.Controls.Add(Me.BtnSugCompras)
        Me.PanelCompras.Controls.Add(Me.BtnInventario)
        Me.PanelCompras.Controls.Add(Me.BtnDetalleEntSal)
        Me.PanelCompras.Controls.Add(Me.BtnSalidasArt)
        Me.PanelCompras.Controls.Add(Me.BtnRecepOC)
        Me.PanelCompras.Controls.Add(Me.BtnOCProv)
        Me.PanelCompras.Controls.Add(Me.BtnReqElec)
        Me.PanelCompras.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelCompras.Location = New System.Drawing.Point(0, 570)
        Me.PanelCompras.Name = "PanelCompras"
        Me.PanelCompras.Size = New System.Drawing.Size(262, 390)
        Me.PanelCompras.TabIndex = 44
        '
        'Button10
        '
        Me.Button10.BackColor = System.Drawing.Color.FromArgb(CType(CType(94, Byte), Integer), CType(CType(94, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.Button10.Dock = System.Windows.Forms.DockStyle.Top
        Me.Button10.FlatAppearance.BorderSize = 0
        Me.Button10.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(90, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(20, Byte), Integer))
        Me.Button10.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(160, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.Button10.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button10.Font = New System.Drawing.Font("Century Gothic", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button10.ForeColor = System.Drawing.Color.White
        Me.Button10.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button10.Location = New System.Drawing.Point(0, 364)
        Me.Button10.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.Button10.Name = "Button10"
        Me.Button10.Padding = New System.Windows.Forms.Padding(35, 0, 0, 0)
        Me.Button10.Size = New System.Drawing.Size(262, 26)
        Me.Button10.TabIndex = 27
        Me.Button10.Text = "..."
        Me.Button10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button10.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button10.UseVisualStyleBackColor = False
        Me.Button10.Visible = False
        '
        'Button9
        '
        Me.Button9.BackColor = System.Drawing.Color.FromArgb(CType(CType(94, Byte), Integer), CType(CType(94, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.Button9.Dock = System.Windows.Forms.DockStyle.Top
        Me.Button9.FlatAppearance.BorderSize = 0
        Me.Button9.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(90, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(20, Byte), Integer))
        Me.Button9.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(160, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.Button9.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button9.Font = New System.Drawing.Font("Century Gothic", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button9.ForeColor = System.Drawing.Color.White
        Me.Button9.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button9.Location = New System.Drawing.Point(0, 338)
        Me.Button9.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.Button9.Name = "Button9"
        Me.Button9.Padding = New System.Windows.Forms.Padding(35, 0, 0, 0)
        Me.Button9.Size = New System.Drawing.Size(262, 26)
        Me.Button9.TabIndex = 26
        Me.Button9.Text = "..."
        Me.Button9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button9.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button9.UseVisualStyleBackColor = False
        Me.Button9.Visible = False
        '
        'Button8
        '
        Me.Button8.BackColor = System.Drawing.Color.FromArgb(CType(CType(94, Byte), Integer), CType(CType(94, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.Button8.Dock = System.Windows.Forms.DockStyle.Top
        Me.Button8.FlatAppearance.BorderSize = 0
        Me.Button8.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(90, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(20, Byte), Integer))
        Me.Button8.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(160, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.Button8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button8.Font = New System.Drawing.Font("Century Gothic", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button8.ForeColor = System.Drawing.Color.White
        Me.Button8.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button8.Location = New System.Drawing.Point(0, 312)
        Me.Button8.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.Button8.Name = "Button8"
        Me.Button8.Padding = New System.Windows.Forms.Padding(35, 0, 0, 0)
        Me.Button8.Size = New System.Drawing.Size(262, 26)
        Me.Button8.TabIndex = 25
        Me.Button8.Text = "..."
        Me.Button8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button8.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button8.UseVisualStyleBackColor = False
        Me.Button8.Visible = False
        '
        'Button7
        '
        Me.Button7.BackColor = System.Drawing.Color.FromArgb(CType(CType(94, Byte), Integer), CType(CType(94, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.Button7.Dock = System.Windows.Forms.DockStyle.Top
        Me.Button7.FlatAppearance.BorderSize = 0
        Me.Button7.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(90, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(20, Byte), Integer))
        Me.Button7.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(160, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.Button7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button7.Font = New System.Drawing.Font("Century Gothic", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button7.ForeColor = System.Drawing.Color.White
        Me.Button7.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button7.Location = New System.Drawing.Point(0, 286)
        Me.Button7.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.Button7.Name = "Button7"
        Me.Button7.Padding = New System.Windows.Forms.Padding(35, 0, 0, 0)
        Me.Button7.Size = New System.Drawing.Size(262, 26)
        Me.Button7.TabIndex = 24
        Me.Button7.Text = "..."
        Me.Button7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button7.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button7.UseVisualStyleBackColor = False
        Me.Button7.Visible = False
        '
        'Button6
        '
        Me.Button6.BackColor = System.Drawing.Color.FromArgb(CType(CType(94, Byte), Integer), CType(CType(94, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.Button6.Dock = System.Windows.Forms.DockStyle.Top
        Me.Button6.FlatAppearance.BorderSize = 0
        Me.Button6.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(90, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(20, Byte), Integer))
        Me.Button6.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(160, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.Button6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button6.Font = New System.Drawing.Font("Century Gothic", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button6.ForeColor = System.Drawing.Color.White
        Me.Button6.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button6.Location = New System.Drawing.Point(0, 260)
        Me.Button6.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.Button6.Name = "Button6"
        Me.Button6.Padding = New System.Windows.Forms.Padding(35, 0, 0, 0)
        Me.Button6.Size = New System.Drawing.Size(262, 26)
        Me.Button6.TabIndex = 23
        Me.Button6.Text = "..."
        Me.Button6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button6.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button6.UseVisualStyleBackColor = False
        Me.Button6.Visible = False
        '
        'Button5
        '
        Me.Button5.BackColor = System.Drawing.Color.FromArgb(CType(CType(94, Byte), Integer), CType(CType(94, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.Button5.Dock = System.Windows.Forms.DockStyle.Top
        Me.Button5.FlatAppearance.BorderSize = 0
        Me.Button5.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(90, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(20, Byte), Integer))
        Me.Button5.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(160, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.Button5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button5.Font = New System.Drawing.Font("Century Gothic", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button5.ForeColor = System.Drawing.Color.White
        Me.Button5.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button5.Location = New System.Drawing.Point(0, 234)
        Me.Button5.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.Button5.Name = "Button5"
        Me.Button5.Padding = New System.Windows.Forms.Padding(35, 0, 0, 0)
        Me.Button5.Size = New System.Drawing.Size(262, 26)
        Me.Button5.TabIndex = 22
        Me.Button5.Text = "..."
        Me.Button5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button5.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button5.UseVisualStyleBackColor = False
        Me.Button5.Visible = False
        '
        'BtnCatArt
        '
        Me.BtnCatArt.BackColor = System.Drawing.Color.FromArgb(CType(CType(94, Byte), Integer), CType(CType(94, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.BtnCatArt.Dock = System.Windows.Forms.DockStyle.Top
        Me.BtnCatArt.FlatAppearance.BorderSize = 0
        Me.BtnCatArt.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(90, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(20, Byte), Integer))
        Me.BtnCatArt.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(160, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.BtnCatArt.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnCatArt.Font = New System.Drawing.Font("Century Gothic", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnCatArt.ForeColor = System.Drawing.Color.White
        Me.BtnCatArt.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnCatArt.Location = New System.Drawing.Point(0, 208)
        Me.BtnCatArt.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.BtnCatArt.Name = "BtnCatArt"
        Me.BtnCatArt.Padding = New System.Windows.Forms.Padding(35, 0, 0, 0)
        Me.BtnCatArt.Size = New System.Drawing.Size(262, 26)
        Me.BtnCatArt.TabIndex = 21
        Me.BtnCatArt.Text = "Catálogo de Articulos"
        Me.BtnCatArt.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnCatArt.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.BtnCatArt.UseVisualStyleBackColor = False
        '
        'BtnCatProve
        '
        Me.BtnCatProve.BackColor = System.Drawing.Color.FromArgb(CType(CType(94, Byte), Integer), CType(CType(94, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.BtnCatProve.Dock = System.Windows.Forms.DockStyle.Top
        Me.BtnCatProve.FlatAppearance.BorderSize = 0
        Me.BtnCatProve.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(90, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(20, Byte), Integer))
        Me.BtnCatProve.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(160, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.BtnCatProve.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnCatProve.Font = New System.Drawing.Font("Century Gothic", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnCatProve.ForeColor = System.Drawing.Color.White
        Me.BtnCatProve.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnCatProve.Location = New System.Drawing.Point(0, 182)
        Me.BtnCatProve.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.BtnCatProve.Name = "BtnCatProve"
        Me.BtnCatProve.Padding = New System.Windows.Forms.Padding(35, 0, 0, 0)
        Me.BtnCatProve.Size = New System.Drawing.Size(262, 26)
        Me.BtnCatProve.TabIndex = 20
        Me.BtnCatProve.Text = "Catálogo de Proveedores"
        Me.BtnCatProve.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnCatProve.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.BtnCatProve.UseVisualStyleBackColor = False
        '
        'BtnSugCompras
        '
        Me.BtnSugCompras.BackColor = System.Drawing.Color.FromArgb(CType(CType(94, Byte), Integer), CType(CType(94, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.BtnSugCompras.Dock = System.Windows.Forms.DockStyle.Top
        Me.BtnSugCompras.FlatAppearance.BorderSize = 0
        Me.BtnSugCompras.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(90, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(20, Byte), Integer))
        Me.BtnSugCompras.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(160, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.BtnSugCompras.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnSugCompras.Font = New System.Drawing.Font("Century Gothic", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnSugCompras.ForeColor = System.Drawing.Color.White
        Me.BtnSugCompras.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnSugCompras.Location = New System.Drawing.Point(0, 156)
        Me.BtnSugCompras.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.BtnSugCompras.Name = "BtnSugCompras"
        Me.BtnSugCompras.Padding = New System.Windows.Forms.Padding(35, 0, 0, 0)
        Me.BtnSugCompras.Size = New System.Drawing.Size(262, 26)
        Me.BtnSugCompras.TabIndex = 19
        Me.BtnSugCompras.Text = "Sugerido de Compras"
        Me.BtnSugCompras.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnSugCompras.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.BtnSugCompras.UseVisualStyleBackColor = False
        '
        'BtnInventario
        '
        Me.BtnInventario.BackColor = System.Drawing.Color.FromArgb(CType(CType(94, Byte), Integer), CType(CType(94, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.BtnInventario.Dock = System.Windows.Forms.DockStyle.Top
        Me.BtnInventario.FlatAppearance.BorderSize = 0
        Me.BtnInventario.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(90, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(20, Byte), Integer))
        Me.BtnInventario.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(160, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.BtnInventario.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnInventario.Font = New System.Drawing.Font("Century Gothic", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnInventario.ForeColor = System.Drawing.Color.White
        Me.BtnInventario.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnInventario.Location = New System.Drawing.Point(0, 130)
        Me.BtnInventario.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.BtnInventario.Name = "BtnInventario"
        Me.BtnInventario.Padding = New System.Windows.Forms.Padding(35, 0, 0, 0)
        Me.BtnInventario.Size = New System.Drawing.Size(262, 26)
        Me.BtnInventario.TabIndex = 18
        Me.BtnInventario.Text = "Inventario/Ajustes Inv."
        Me.BtnInventario.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnInventario.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.BtnInventario.UseVisualStyleBackColor = False
        '
        'BtnDetalleEntSal
        '
        Me.BtnDetalleEntSal.BackColor = System.Drawing.Color.FromArgb(CType(CType(94, Byte), Integer), CType(CType(94, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.BtnDetalleEntSal.Dock = System.Windows.Forms.DockStyle.Top
        Me.BtnDetalleEntSal.FlatAppearance.BorderSize = 0
        Me.BtnDetalleEntSal.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(90, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(20, Byte), Integer))
        Me.BtnDetalleEntSal.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(160, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.BtnDetalleEntSal.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnDetalleEntSal.Font = New System.Drawing.Font("Century Gothic", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnDetalleEntSal.ForeColor = System.Drawing.Color.White
        Me.BtnDetalleEntSal.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnDetalleEntSal.Location = New System.Drawing.Point(0, 104)
        Me.BtnDetalleEntSal.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.BtnDetalleEntSal.Name = "BtnDetalleEntSal"
        Me.BtnDetalleEntSal.Padding = New System.Windows.Forms.Padding(35, 0, 0, 0)
        Me.BtnDetalleEntSal.Size = New System.Drawing.Size(262, 26)
        Me.BtnDetalleEntSal.TabIndex = 17
        Me.BtnDetalleEntSal.Text = "Detalle Ent./Sal. x Articulo"
        Me.BtnDetalleEntSal.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnDetalleEntSal.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.BtnDetalleEntSal.UseVisualStyleBackColor = False
        '
        'BtnSalidasArt
        '
        Me.BtnSalidasArt.BackColor = System.Drawing.Color.FromArgb(CType(CType(94, Byte), Integer), CType(CType(94, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.BtnSalidasArt.Dock = System.Windows.Forms.DockStyle.Top
        Me.BtnSalidasArt.FlatAppearance.BorderSize = 0
        Me.BtnSalidasArt.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(90, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(20, Byte), Integer))
        Me.BtnSalidasArt.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(160, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.BtnSalidasArt.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnSalidasArt.Font = New System.Drawing.Font("Century Gothic", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnSalidasArt.ForeColor = System.Drawing.Color.White
        Me.BtnSalidasArt.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnSalidasArt.Location = New System.Drawing.Point(0, 78)
        Me.BtnSalidasArt.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.BtnSalidasArt.Name = "BtnSalidasArt"
        Me.BtnSalidasArt.Padding = New System.Windows.Forms.Padding(35, 0, 0, 0)
        Me.BtnSalidasArt.Size = New System.Drawing.Size(262, 26)
        Me.BtnSalidasArt.TabIndex = 16
        Me.BtnSalidasArt.Text = "Salidas de Articulos"
        Me.BtnSalidasArt.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnSalidasArt.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.BtnSalidasArt.UseVisualStyleBackColor = False
        '
        'BtnRecepOC
        '
        Me.BtnRecepOC.BackColor = System.Drawing.Color.FromArgb(CType(CType(94, Byte), Integer), CType(CType(94, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.BtnRecepOC.Dock = System.Windows.Forms.DockStyle.Top
        Me.BtnRecepOC.FlatAppearance.BorderSize = 0
        Me.BtnRecepOC.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(90, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(20, Byte), Integer))
        Me.BtnRecepOC.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(160, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.BtnRecepOC.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnRecepOC.Font = New System.Drawing.Font("Century Gothic", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnRecepOC.ForeColor = System.Drawing.Color.White
        Me.BtnRecepOC.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnRecepOC.Location = New System.Drawing.Point(0, 52)
        Me.BtnRecepOC.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.BtnRecepOC.Name = "BtnRecepOC"
        Me.BtnRecepOC.Padding = New System.Windows.Forms.Padding(35, 0, 0, 0)
        Me.BtnRecepOC.Size = New System.Drawing.Size(262, 26)
        Me.BtnRecepOC.TabIndex = 15
        Me.BtnRecepOC.Text = "Recepción Orden Compra"
        Me.BtnRecepOC.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnRecepOC.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.BtnRecepOC.UseVisualStyleBackColor = False
        '
        'BtnOCProv
        '
        Me.BtnOCProv.BackColor = System.Drawing.Color.FromArgb(CType(CType(94, Byte), Integer), CType(CType(94, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.BtnOCProv.Dock = System.Windows.Forms.DockStyle.Top
        Me.BtnOCProv.FlatAppearance.BorderSize = 0
        Me.BtnOCProv.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(90, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(20, Byte), Integer))
        Me.BtnOCProv.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(160, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.BtnOCProv.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnOCProv.Font = New System.Drawing.Font("Century Gothic", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnOCProv.ForeColor = System.Drawing.Color.White
        Me.BtnOCProv.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnOCProv.Location = New System.Drawing.Point(0, 26)
        Me.BtnOCProv.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.BtnOCProv.Name = "BtnOCProv"
        Me.BtnOCProv.Padding = New System.Windows.Forms.Padding(35, 0, 0, 0)
        Me.BtnOCProv.Size = New System.Drawing.Size(262, 26)
        Me.BtnOCProv.TabIndex = 14
        Me.BtnOCProv.Text = "Orden de Compra Proveedor"
        Me.BtnOCProv.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnOCProv.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.BtnOCProv.UseVisualStyleBackColor = False
        '
        'BtnReqElec
        '
        Me.BtnReqElec.BackColor = System.Drawing.Color.FromArgb(CType(CType(94, Byte), Integer), CType(CType(94, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.BtnReqElec.Dock = System.Windows.Forms.DockStyle.Top
        Me.BtnReqElec.FlatAppearance.BorderSize = 0
        Me.BtnReqElec.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(90, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(20, Byte), Integer))
        Me.BtnReqElec.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(160, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.BtnReqElec.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnReqElec.Font = New System.Drawing.Font("Century Gothic", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnReqElec.ForeColor = System.Drawing.Color.White
        Me.BtnReqElec.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnReqElec.Location = New System.Drawing.Point(0, 0)
        Me.BtnReqElec.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.BtnReqElec.Name = "BtnReqElec"
        Me.BtnReqElec.Padding = New System.Windows.Forms.Padding(35, 0, 0, 0)
        Me.BtnReqElec.Size = New System.Drawing.Size(262, 26)
        Me.BtnReqElec.TabIndex = 13
        Me.BtnReqElec.Text = "Requisición Electrónica"
        Me.BtnReqElec.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnReqElec.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.BtnReqElec.UseVisualStyleBackColor = False
        '
        'BtnCompras
        '
        Me.BtnCompras.BackColor = System.Drawing.Color.FromArgb(CType(CType(103, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(1, Byte), Integer))
        Me.BtnCompras.Dock = System.Windows.Forms.DockStyle.Top
        Me.BtnCompras.FlatAppearance.BorderSize = 0
        Me.BtnCompras.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(90, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(20, Byte), Integer))
        Me.BtnCompras.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(160, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.BtnCompras.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnCompras.Font = New System.Drawing.Font("Century Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnCompras.ForeColor = System.Drawing.Color.White
        Me.BtnCompras.Image = My.Resources.Resources.compras
        Me.BtnCompras.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnCompras.Location = New System.Drawing.Point(0, 525)
        Me.BtnCompras.Name = "BtnCompras"
        Me.BtnCompras.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me.BtnCompras.Size = New System.Drawing.Size(262, 45)
        Me.BtnCompras.TabIndex = 43
        Me.BtnCompras.Text = "  Compras && Inventarios"
        Me.BtnCompras.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnCompras.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.BtnCompras.UseVisualStyleBackColor = False
        '
        'PanelCobra
        '
        Me.PanelCobra.AutoSize = True
        Me.PanelCobra.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.PanelCobra.Controls.Add(Me.BtnCob5)
        Me.PanelCobra.Controls.Add(Me.BtnCob4)
        Me.PanelCobra.Controls.Add(Me.BtnCob3)
        Me.PanelCobra.Controls.Add(Me.BtnCob2)
        Me.PanelCobra.Controls.Add(Me.BtnCob1)
        Me.PanelCobra.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelCobra.Location = New System.Drawing.Point(0, 395)
        Me.PanelCobra.Name = "PanelCobra"
        Me.PanelCobra.Size = New System.Drawing.Size(262, 130)
        Me.PanelCobra.TabIndex = 36
        '
        'BtnCob5
        '
        Me.BtnCob5.BackColor = System.Drawing.Color.FromArgb(CType(CType(94, Byte), Integer), CType(CType(94, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.BtnCob5.Dock = System.Windows.Forms.DockStyle.Top
        Me.BtnCob5.FlatAppearance.BorderSize = 0
        Me.BtnCob5.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(90, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(20, Byte), Integer))
        Me.BtnCob5.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(160, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.BtnCob5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnCob5.Font = New System.Drawing.Font("Century Gothic", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnCob5.ForeColor = System.Drawing.Color.White
        Me.BtnCob5.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnCob5.Location = New System.Drawing.Point(0, 104)
        Me.BtnCob5.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.BtnCob5.Name = "BtnCob5"
        Me.BtnCob5.Padding = New System.Windows.Forms.Padding(35, 0, 0, 0)
        Me.BtnCob5.Size = New System.Drawing.Size(262, 26)
        Me.BtnCob5.TabIndex = 23
        Me.BtnCob5.Text = "..."
        Me.BtnCob5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnCob5.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.BtnCob5.UseVisualStyleBackColor = False
        '
        'BtnCob4
        '
        Me.BtnCob4.BackColor = System.Drawing.Color.FromArgb(CType(CType(94, Byte), Integer), CType(CType(94, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.BtnCob4.Dock = System.Windows.Forms.DockStyle.Top
        Me.BtnCob4.FlatAppearance.BorderSize = 0
        Me.BtnCob4.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(90, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(20, Byte), Integer))
        Me.BtnCob4.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(160, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.BtnCob4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnCob4.Font = New System.Drawing.Font("Century Gothic", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnCob4.ForeColor = System.Drawing.Color.White
        Me.BtnCob4.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnCob4.Location = New System.Drawing.Point(0, 78)
        Me.BtnCob4.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.BtnCob4.Name = "BtnCob4"
        Me.BtnCob4.Padding = New System.Windows.Forms.Padding(35, 0, 0, 0)
        Me.BtnCob4.Size = New System.Drawing.Size(262, 26)
        Me.BtnCob4.TabIndex = 22
        Me.BtnCob4.Text = "..."
        Me.BtnCob4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnCob4.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.BtnCob4.UseVisualStyleBackColor = False
        '
        'BtnCob3
        '
        Me.BtnCob3.BackColor = System.Drawing.Color.FromArgb(CType(CType(94, Byte), Integer), CType(CType(94, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.BtnCob3.Dock = System.Windows.Forms.DockStyle.Top
        Me.BtnCob3.FlatAppearance.BorderSize = 0
        Me.BtnCob3.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(90, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(20, Byte), Integer))
        Me.BtnCob3.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(160, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.BtnCob3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnCob3.Font = New System.Drawing.Font("Century Gothic", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnCob3.ForeColor = System.Drawing.Color.White
        Me.BtnCob3.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnCob3.Location = New System.Drawing.Point(0, 52)
        Me.BtnCob3.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.BtnCob3.Name = "BtnCob3"
        Me.BtnCob3.Padding = New System.Windows.Forms.Padding(35, 0, 0, 0)
        Me.BtnCob3.Size = New System.Drawing.Size(262, 26)
        Me.BtnCob3.TabIndex = 21
        Me.BtnCob3.Text = "..."
        Me.BtnCob3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnCob3.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.BtnCob3.UseVisualStyleBackColor = False
        '
        'BtnCob2
        '
        Me.BtnCob2.BackColor = System.Drawing.Color.FromArgb(CType(CType(94, Byte), Integer), CType(CType(94, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.BtnCob2.Dock = System.Windows.Forms.DockStyle.Top
        Me.BtnCob2.FlatAppearance.BorderSize = 0
        Me.BtnCob2.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(90, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(20, Byte), Integer))
        Me.BtnCob2.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(160, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.BtnCob2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnCob2.Font = New System.Drawing.Font("Century Gothic", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnCob2.ForeColor = System.Drawing.Color.White
        Me.BtnCob2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnCob2.Location = New System.Drawing.Point(0, 26)
        Me.BtnCob2.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.BtnCob2.Name = "BtnCob2"
        Me.BtnCob2.Padding = New System.Windows.Forms.Padding(35, 0, 0, 0)
        Me.BtnCob2.Size = New System.Drawing.Size(262, 26)
        Me.BtnCob2.TabIndex = 20
        Me.BtnCob2.Text = "..."
        Me.BtnCob2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnCob2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.BtnCob2.UseVisualStyleBackColor = False
        '
        'BtnCob1
        '
        Me.BtnCob1.BackColor = System.Drawing.Color.FromArgb(CType(CType(94, Byte), Integer), CType(CType(94, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.BtnCob1.Dock = System.Windows.Forms.DockStyle.Top
        Me.BtnCob1.FlatAppearance.BorderSize = 0
        Me.BtnCob1.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(90, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(20, Byte), Integer))
        Me.BtnCob1.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(160, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.BtnCob1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnCob1.Font = New System.Drawing.Font("Century Gothic", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnCob1.ForeColor = System.Drawing.Color.White
        Me.BtnCob1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnCob1.Location = New System.Drawing.Point(0, 0)
        Me.BtnCob1.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.BtnCob1.Name = "BtnCob1"
        Me.BtnCob1.Padding = New System.Windows.Forms.Padding(35, 0, 0, 0)
        Me.BtnCob1.Size = New System.Drawing.Size(262, 26)
        Me.BtnCob1.TabIndex = 15
        Me.BtnCob1.Text = "..."
        Me.BtnCob1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnCob1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.BtnCob1.UseVisualStyleBackColor = False
        '
        'BtnCobranza
        '
        Me.BtnCobranza.BackColor = System.Drawing.Color.FromArgb(CType(CType(103, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(1, Byte), Integer))
        Me.BtnCobranza.Dock = System.Windows.Forms.DockStyle.Top
        Me.BtnCobranza.FlatAppearance.BorderSize = 0
        Me.BtnCobranza.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(90, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(20, Byte), Integer))
        Me.BtnCobranza.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(160, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.BtnCobranza.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnCobranza.Font = New System.Drawing.Font("Century Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnCobranza.ForeColor = System.Drawing.Color.White
        Me.BtnCobranza.Image = My.Resources.Resources.cobranza
        Me.BtnCobranza.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnCobranza.Location = New System.Drawing.Point(0, 350)
        Me.BtnCobranza.Name = "BtnCobranza"
        Me.BtnCobranza.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me.BtnCobranza.Size = New System.Drawing.Size(262, 45)
        Me.BtnCobranza.TabIndex = 35
        Me.BtnCobranza.Text = "  Cuentas x Cobrar"
        Me.BtnCobranza.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnCobranza.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.BtnCobranza.UseVisualStyleBackColor = False
        '
        'PanelFact
        '
        Me.PanelFact.AutoSize = True
        Me.PanelFact.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.PanelFact.Controls.Add(Me.BtnFact4)
        Me.PanelFact.Controls.Add(Me.BtnFact3)
        Me.PanelFact.Controls.Add(Me.BtnFact2)
        Me.PanelFact.Controls.Add(Me.BtnFact1)
        Me.PanelFact.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelFact.Location = New System.Drawing.Point(0, 246)
        Me.PanelFact.Name = "PanelFact"
        Me.PanelFact.Size = New System.Drawing.Size(262, 104)
        Me.PanelFact.TabIndex = 34
        '
        'BtnFact4
        '
        Me.BtnFact4.BackColor = System.Drawing.Color.FromArgb(CType(CType(94, Byte), Integer), CType(CType(94, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.BtnFact4.Dock = System.Windows.Forms.DockStyle.Top
        Me.BtnFact4.FlatAppearance.BorderSize = 0
        Me.BtnFact4.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(90, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(20, Byte), Integer))
        Me.BtnFact4.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(160, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.BtnFact4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnFact4.Font = New System.Drawing.Font("Century Gothic", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnFact4.ForeColor = System.Drawing.Color.White
        Me.BtnFact4.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnFact4.Location = New System.Drawing.Point(0, 78)
        Me.BtnFact4.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.BtnFact4.Name = "BtnFact4"
        Me.BtnFact4.Padding = New System.Windows.Forms.Padding(35, 0, 0, 0)
        Me.BtnFact4.Size = New System.Drawing.Size(262, 26)
        Me.BtnFact4.TabIndex = 16
        Me.BtnFact4.Text = "..."
        Me.BtnFact4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnFact4.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.BtnFact4.UseVisualStyleBackColor = False
        '
        'BtnFact3
        '
        Me.BtnFact3.BackColor = System.Drawing.Color.FromArgb(CType(CType(94, Byte), Integer), CType(CType(94, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.BtnFact3.Dock = System.Windows.Forms.DockStyle.Top
        Me.BtnFact3.FlatAppearance.BorderSize = 0
        Me.BtnFact3.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(90, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(20, Byte), Integer))
        Me.BtnFact3.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(160, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.BtnFact3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnFact3.Font = New System.Drawing.Font("Century Gothic", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnFact3.ForeColor = System.Drawing.Color.White
        Me.BtnFact3.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnFact3.Location = New System.Drawing.Point(0, 52)
        Me.BtnFact3.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.BtnFact3.Name = "BtnFact3"
        Me.BtnFact3.Padding = New System.Windows.Forms.Padding(35, 0, 0, 0)
        Me.BtnFact3.Size = New System.Drawing.Size(262, 26)
        Me.BtnFact3.TabIndex = 15
        Me.BtnFact3.Text = "..."
        Me.BtnFact3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnFact3.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.BtnFact3.UseVisualStyleBackColor = False
        '
        'BtnFact2
        '
        Me.BtnFact2.BackColor = System.Drawing.Color.FromArgb(CType(CType(94, Byte), Integer), CType(CType(94, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.BtnFact2.Dock = System.Windows.Forms.DockStyle.Top
        Me.BtnFact2.FlatAppearance.BorderSize = 0
        Me.BtnFact2.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(90, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(20, Byte), Integer))
        Me.BtnFact2.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(160, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.BtnFact2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnFact2.Font = New System.Drawing.Font("Century Gothic", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnFact2.ForeColor = System.Drawing.Color.White
        Me.BtnFact2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnFact2.Location = New System.Drawing.Point(0, 26)
        Me.BtnFact2.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.BtnFact2.Name = "BtnFact2"
        Me.BtnFact2.Padding = New System.Windows.Forms.Padding(35, 0, 0, 0)
        Me.BtnFact2.Size = New System.Drawing.Size(262, 26)
        Me.BtnFact2.TabIndex = 14
        Me.BtnFact2.Text = "..."
        Me.BtnFact2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnFact2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.BtnFact2.UseVisualStyleBackColor = False
        '
        'BtnFact1
        '
        Me.BtnFact1.BackColor = System.Drawing.Color.FromArgb(CType(CType(94, Byte), Integer), CType(CType(94, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.BtnFact1.Dock = System.Windows.Forms.DockStyle.Top
        Me.BtnFact1.FlatAppearance.BorderSize = 0
        Me.BtnFact1.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(90, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(20, Byte), Integer))
        Me.BtnFact1.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(160, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.BtnFact1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnFact1.Font = New System.Drawing.Font("Century Gothic", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnFact1.ForeColor = System.Drawing.Color.White
        Me.BtnFact1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnFact1.Location = New System.Drawing.Point(0, 0)
        Me.BtnFact1.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.BtnFact1.Name = "BtnFact1"
        Me.BtnFact1.Padding = New System.Windows.Forms.Padding(35, 0, 0, 0)
        Me.BtnFact1.Size = New System.Drawing.Size(262, 26)
        Me.BtnFact1.TabIndex = 13
        Me.BtnFact1.Text = "..."
        Me.BtnFact1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnFact1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.BtnFact1.UseVisualStyleBackColor = False
        '
        'BtnFacturacion
        '
        Me.BtnFacturacion.BackColor = System.Drawing.Color.FromArgb(CType(CType(103, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(1, Byte), Integer))
        Me.BtnFacturacion.Dock = System.Windows.Forms.DockStyle.Top
        Me.BtnFacturacion.FlatAppearance.BorderSize = 0
        Me.BtnFacturacion.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(90, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(20, Byte), Integer))
        Me.BtnFacturacion.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(160, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.BtnFacturacion.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnFacturacion.Font = New System.Drawing.Font("Century Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnFacturacion.ForeColor = System.Drawing.Color.White
        Me.BtnFacturacion.Image = My.Resources.Resources.factura
        Me.BtnFacturacion.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnFacturacion.Location = New System.Drawing.Point(0, 201)
        Me.BtnFacturacion.Name = "BtnFacturacion"
        Me.BtnFacturacion.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me.BtnFacturacion.Size = New System.Drawing.Size(262, 45)
        Me.BtnFacturacion.TabIndex = 18
        Me.BtnFacturacion.Text = "  Facturación"
        Me.BtnFacturacion.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnFacturacion.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.BtnFacturacion.UseVisualStyleBackColor = False
        '
        'PanelMan
        '
        Me.PanelMan.AutoSize = True
        Me.PanelMan.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.PanelMan.Controls.Add(Me.BtnHistoOT)
        Me.PanelMan.Controls.Add(Me.BtnOT)
        Me.PanelMan.Controls.Add(Me.BtnManu2)
        Me.PanelMan.Controls.Add(Me.BtnClientes)
        Me.PanelMan.Controls.Add(Me.BtnSKUsHisto)
        Me.PanelMan.Controls.Add(Me.BtnSKUs)
        Me.PanelMan.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelMan.Location = New System.Drawing.Point(0, 45)
        Me.PanelMan.Name = "PanelMan"
        Me.PanelMan.Size = New System.Drawing.Size(262, 156)
        Me.PanelMan.TabIndex = 17
        '
        'BtnHistoOT
        '
        Me.BtnHistoOT.BackColor = System.Drawing.Color.FromArgb(CType(CType(94, Byte), Integer), CType(CType(94, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.BtnHistoOT.Dock = System.Windows.Forms.DockStyle.Top
        Me.BtnHistoOT.FlatAppearance.BorderSize = 0
        Me.BtnHistoOT.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(90, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(20, Byte), Integer))
        Me.BtnHistoOT.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(160, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.BtnHistoOT.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnHistoOT.Font = New System.Drawing.Font("Century Gothic", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnHistoOT.ForeColor = System.Drawing.Color.White
        Me.BtnHistoOT.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnHistoOT.Location = New System.Drawing.Point(0, 130)
        Me.BtnHistoOT.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.BtnHistoOT.Name = "BtnHistoOT"
        Me.BtnHistoOT.Padding = New System.Windows.Forms.Padding(35, 0, 0, 0)
        Me.BtnHistoOT.Size = New System.Drawing.Size(262, 26)
        Me.BtnHistoOT.TabIndex = 16
        Me.BtnHistoOT.Text = "- Disponible  oculto-"
        Me.BtnHistoOT.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnHistoOT.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.BtnHistoOT.UseVisualStyleBackColor = False
        Me.BtnHistoOT.Visible = False
        '
        'BtnOT
        '
        Me.BtnOT.BackColor = System.Drawing.Color.FromArgb(CType(CType(94, Byte), Integer), CType(CType(94, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.BtnOT.Dock = System.Windows.Forms.DockStyle.Top
        Me.BtnOT.FlatAppearance.BorderSize = 0
        Me.BtnOT.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(90, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(20, Byte), Integer))
        Me.BtnOT.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(160, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.BtnOT.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnOT.Font = New System.Drawing.Font("Century Gothic", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnOT.ForeColor = System.Drawing.Color.White
        Me.BtnOT.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnOT.Location = New System.Drawing.Point(0, 104)
        Me.BtnOT.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.BtnOT.Name = "BtnOT"
        Me.BtnOT.Padding = New System.Windows.Forms.Padding(35, 0, 0, 0)
        Me.BtnOT.Size = New System.Drawing.Size(262, 26)
        Me.BtnOT.TabIndex = 15
        Me.BtnOT.Text = "- Disponible  oculto-"
        Me.BtnOT.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnOT.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.BtnOT.UseVisualStyleBackColor = False
        Me.BtnOT.Visible = False
        '
        'BtnManu2
        '
        Me.BtnManu2.BackColor = System.Drawing.Color.FromArgb(CType(CType(94, Byte), Integer), CType(CType(94, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.BtnManu2.Dock = System.Windows.Forms.DockStyle.Top
        Me.BtnManu2.FlatAppearance.BorderSize = 0
        Me.BtnManu2.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(90, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(20, Byte), Integer))
        Me.BtnManu2.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(160, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.BtnManu2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnManu2.Font = New System.Drawing.Font("Century Gothic", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnManu2.ForeColor = System.Drawing.Color.White
        Me.BtnManu2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnManu2.Location = New System.Drawing.Point(0, 78)
        Me.BtnManu2.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.BtnManu2.Name = "BtnManu2"
        Me.BtnManu2.Padding = New System.Windows.Forms.Padding(35, 0, 0, 0)
        Me.BtnManu2.Size = New System.Drawing.Size(262, 26)
        Me.BtnManu2.TabIndex = 14
        Me.BtnManu2.Text = "- Disponible  oculto-"
        Me.BtnManu2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnManu2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.BtnManu2.UseVisualStyleBackColor = False
        Me.BtnManu2.Visible = False
        '
        'BtnClientes
        '
        Me.BtnClientes.BackColor = System.Drawing.Color.FromArgb(CType(CType(94, Byte), Integer), CType(CType(94, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.BtnClientes.Dock = System.Windows.Forms.DockStyle.Top
        Me.BtnClientes.FlatAppearance.BorderSize = 0
        Me.BtnClientes.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(90, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(20, Byte), Integer))
        Me.BtnClientes.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(160, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.BtnClientes.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnClientes.Font = New System.Drawing.Font("Century Gothic", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnClientes.ForeColor = System.Drawing.Color.White
        Me.BtnClientes.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnClientes.Location = New System.Drawing.Point(0, 52)
        Me.BtnClientes.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.BtnClientes.Name = "BtnClientes"
        Me.BtnClientes.Padding = New System.Windows.Forms.Padding(35, 0, 0, 0)
        Me.BtnClientes.Size = New System.Drawing.Size(262, 26)
        Me.BtnClientes.TabIndex = 28
        Me.BtnClientes.Text = "Catálogo de Clientes"
        Me.BtnClientes.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnClientes.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.BtnClientes.UseVisualStyleBackColor = False
        '
        'BtnSKUsHisto
        '
        Me.BtnSKUsHisto.BackColor = System.Drawing.Color.FromArgb(CType(CType(94, Byte), Integer), CType(CType(94, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.BtnSKUsHisto.Dock = System.Windows.Forms.DockStyle.Top
        Me.BtnSKUsHisto.FlatAppearance.BorderSize = 0
        Me.BtnSKUsHisto.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(90, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(20, Byte), Integer))
        Me.BtnSKUsHisto.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(160, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.BtnSKUsHisto.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnSKUsHisto.Font = New System.Drawing.Font("Century Gothic", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnSKUsHisto.ForeColor = System.Drawing.Color.White
        Me.BtnSKUsHisto.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnSKUsHisto.Location = New System.Drawing.Point(0, 26)
        Me.BtnSKUsHisto.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.BtnSKUsHisto.Name = "BtnSKUsHisto"
        Me.BtnSKUsHisto.Padding = New System.Windows.Forms.Padding(35, 0, 0, 0)
        Me.BtnSKUsHisto.Size = New System.Drawing.Size(262, 26)
        Me.BtnSKUsHisto.TabIndex = 29
        Me.BtnSKUsHisto.Text = "Historial de SKUs"
        Me.BtnSKUsHisto.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnSKUsHisto.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.BtnSKUsHisto.UseVisualStyleBackColor = False
        '
        'BtnSKUs
        '
        Me.BtnSKUs.BackColor = System.Drawing.Color.FromArgb(CType(CType(94, Byte), Integer), CType(CType(94, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.BtnSKUs.Dock = System.Windows.Forms.DockStyle.Top
        Me.BtnSKUs.FlatAppearance.BorderSize = 0
        Me.BtnSKUs.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(90, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(20, Byte), Integer))
        Me.BtnSKUs.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(160, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.BtnSKUs.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnSKUs.Font = New System.Drawing.Font("Century Gothic", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnSKUs.ForeColor = System.Drawing.Color.White
        Me.BtnSKUs.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnSKUs.Location = New System.Drawing.Point(0, 0)
        Me.BtnSKUs.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.BtnSKUs.Name = "BtnSKUs"
        Me.BtnSKUs.Padding = New System.Windows.Forms.Padding(35, 0, 0, 0)
        Me.BtnSKUs.Size = New System.Drawing.Size(262, 26)
        Me.BtnSKUs.TabIndex = 13
        Me.BtnSKUs.Text = "Control SKUs"
        Me.BtnSKUs.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnSKUs.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.BtnSKUs.UseVisualStyleBackColor = False
        '
        'BtnManufactura
        '
        Me.BtnManufactura.BackColor = System.Drawing.Color.FromArgb(CType(CType(103, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(1, Byte), Integer))
        Me.BtnManufactura.Dock = System.Windows.Forms.DockStyle.Top
        Me.BtnManufactura.FlatAppearance.BorderSize = 0
        Me.BtnManufactura.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(90, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(20, Byte), Integer))
        Me.BtnManufactura.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(160, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.BtnManufactura.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnManufactura.Font = New System.Drawing.Font("Century Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnManufactura.ForeColor = System.Drawing.Color.White
        Me.BtnManufactura.Image = My.Resources.Resources.proyecto
        Me.BtnManufactura.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnManufactura.Location = New System.Drawing.Point(0, 0)
        Me.BtnManufactura.Name = "BtnManufactura"
        Me.BtnManufactura.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me.BtnManufactura.Size = New System.Drawing.Size(262, 45)
        Me.BtnManufactura.TabIndex = 12
        Me.BtnManufactura.Text = "  Gestión SKUs"
        Me.BtnManufactura.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnManufactura.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.BtnManufactura.UseVisualStyleBackColor = False
        '
        'FrmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(103, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(1, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(279, 726)
        Me.Controls.Add(Me.PanelMenu)
        Me.Controls.Add(Me.PanelLogo)
        Me.Controls.Add(Me.PanelBarraTitulo)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "FENLEVEX - MAIN MENU"
        Me.PanelBarraTitulo.ResumeLayout(False)
        Me.PanelBarraTitulo.PerformLayout()
        CType(Me.btnMostrarMenu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnOcultaMenu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnMinimizar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnCerrar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelLogo.ResumeLayout(False)
        Me.PanelLogo.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelMenu.ResumeLayout(False)
        Me.PanelMenu.PerformLayout()
        Me.PanelIT.ResumeLayout(False)
        Me.PanelMisc.ResumeLayout(False)
        Me.PanelCAS.ResumeLayout(False)
        Me.PanelEmpleados.ResumeLayout(False)
        Me.PanelCxP.ResumeLayout(False)
        Me.PanelCompras.ResumeLayout(False)
        Me.PanelCobra.ResumeLayout(False)
        Me.PanelFact.ResumeLayout(False)
        Me.PanelMan.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub


End Class
