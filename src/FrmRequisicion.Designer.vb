Partial Class FrmRequisicion
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmRequisicion))
        Me.PanelBarraTitulo = New System.Windows.Forms.Panel()
        Me.AprobSKU = New System.Windows.Forms.TextBox()
        Me.NoReq = New System.Windows.Forms.TextBox()
        Me.btnMinimizar = New System.Windows.Forms.PictureBox()
        Me.Capturo = New System.Windows.Forms.TextBox()
        Me.lblEmpresa = New System.Windows.Forms.Label()
        Me.btnCerrar = New System.Windows.Forms.PictureBox()
        Me.Fecha = New System.Windows.Forms.DateTimePicker()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Proveedor = New System.Windows.Forms.ComboBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.CargoA = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Prioridad = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Depto = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Solicitante = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.NoSKU = New System.Windows.Forms.ComboBox()
        Me.Linea = New System.Windows.Forms.TextBox()
        Me.Importe = New System.Windows.Forms.TextBox()
        Me.ClavePre = New System.Windows.Forms.TextBox()
        Me.Udm = New System.Windows.Forms.TextBox()
        Me.Precio = New System.Windows.Forms.TextBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Cantidad = New System.Windows.Forms.TextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Codigo = New System.Windows.Forms.ComboBox()
        Me.DGVDatos = New System.Windows.Forms.DataGridView()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.NoOC = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.NoRecep = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.EstatusOC = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.DiasTrans = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.FechaOC = New System.Windows.Forms.TextBox()
        Me.FechaRecep = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.PrioridadLin = New System.Windows.Forms.ComboBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.TipoMov = New System.Windows.Forms.ComboBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.CboPre = New System.Windows.Forms.ComboBox()
        Me.NombrePre = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.MotivoPre = New System.Windows.Forms.ComboBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.CboAut = New System.Windows.Forms.ComboBox()
        Me.MotivoAut = New System.Windows.Forms.ComboBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.ClaveAut = New System.Windows.Forms.TextBox()
        Me.NombreAut = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.SubTotal = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Moneda = New System.Windows.Forms.ComboBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Notas = New System.Windows.Forms.TextBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.CboBusReq = New System.Windows.Forms.ComboBox()
        Me.Estatus = New System.Windows.Forms.ComboBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.AdminCompras = New System.Windows.Forms.TextBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Descripcion = New System.Windows.Forms.ComboBox()
        Me.Id = New System.Windows.Forms.TextBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnProcesar = New System.Windows.Forms.Button()
        Me.BtnSum = New System.Windows.Forms.Button()
        Me.BtnCatMotivos = New System.Windows.Forms.PictureBox()
        Me.btnCatSoli = New System.Windows.Forms.PictureBox()
        Me.btnDel = New System.Windows.Forms.Button()
        Me.btnAdd = New System.Windows.Forms.Button()
        Me.BtnHistorial = New System.Windows.Forms.Button()
        Me.BtnDuplicar = New System.Windows.Forms.Button()
        Me.btnImprimir = New System.Windows.Forms.Button()
        Me.BtnEliminar = New System.Windows.Forms.Button()
        Me.BtnGrabar = New System.Windows.Forms.Button()
        Me.BtnNuevo = New System.Windows.Forms.Button()
        Me.BindingSource1 = New System.Windows.Forms.BindingSource(Me.components)
        Me.TipoReq = New System.Windows.Forms.ComboBox()
        Me.btnCatTipos = New System.Windows.Forms.PictureBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Presupuesto = New System.Windows.Forms.TextBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Disponible = New System.Windows.Forms.TextBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Cliente = New System.Windows.Forms.TextBox()
        Me.BtnIva8 = New System.Windows.Forms.Button()
        Me.btnIva16 = New System.Windows.Forms.Button()
        Me.btnIva0 = New System.Windows.Forms.Button()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Total = New System.Windows.Forms.TextBox()
        Me.Iva = New System.Windows.Forms.TextBox()
        Me.PrcIva = New System.Windows.Forms.TextBox()
        Me.MonedaSKU = New System.Windows.Forms.Label()
        Me.TC = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.PanelBarraTitulo.SuspendLayout()
        CType(Me.btnMinimizar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnCerrar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DGVDatos, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BtnCatMotivos, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnCatSoli, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BindingSource1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnCatTipos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PanelBarraTitulo
        '
        Me.PanelBarraTitulo.BackColor = System.Drawing.Color.FromArgb(CType(CType(103, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(1, Byte), Integer))
        Me.PanelBarraTitulo.Controls.Add(Me.AprobSKU)
        Me.PanelBarraTitulo.Controls.Add(Me.NoReq)
        Me.PanelBarraTitulo.Controls.Add(Me.btnMinimizar)
        Me.PanelBarraTitulo.Controls.Add(Me.Capturo)
        Me.PanelBarraTitulo.Controls.Add(Me.lblEmpresa)
        Me.PanelBarraTitulo.Controls.Add(Me.btnCerrar)
        Me.PanelBarraTitulo.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelBarraTitulo.Location = New System.Drawing.Point(0, 0)
        Me.PanelBarraTitulo.Name = "PanelBarraTitulo"
        Me.PanelBarraTitulo.Size = New System.Drawing.Size(1178, 30)
        Me.PanelBarraTitulo.TabIndex = 12
        '
        'AprobSKU
        '
        Me.AprobSKU.BackColor = System.Drawing.Color.FromArgb(CType(CType(103, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(1, Byte), Integer))
        Me.AprobSKU.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.AprobSKU.Font = New System.Drawing.Font("Century Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AprobSKU.ForeColor = System.Drawing.Color.White
        Me.AprobSKU.Location = New System.Drawing.Point(488, 5)
        Me.AprobSKU.Name = "AprobSKU"
        Me.AprobSKU.ReadOnly = True
        Me.AprobSKU.Size = New System.Drawing.Size(134, 20)
        Me.AprobSKU.TabIndex = 907
        Me.AprobSKU.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'NoReq
        '
        Me.NoReq.BackColor = System.Drawing.Color.FromArgb(CType(CType(103, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(1, Byte), Integer))
        Me.NoReq.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.NoReq.Font = New System.Drawing.Font("Century Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NoReq.ForeColor = System.Drawing.Color.White
        Me.NoReq.Location = New System.Drawing.Point(210, 5)
        Me.NoReq.Name = "NoReq"
        Me.NoReq.ReadOnly = True
        Me.NoReq.Size = New System.Drawing.Size(75, 20)
        Me.NoReq.TabIndex = 907
        '
        'btnMinimizar
        '
        Me.btnMinimizar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnMinimizar.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnMinimizar.Image = My.Resources.Resources.Icono_Minimizar
        Me.btnMinimizar.Location = New System.Drawing.Point(1123, 2)
        Me.btnMinimizar.Name = "btnMinimizar"
        Me.btnMinimizar.Size = New System.Drawing.Size(25, 25)
        Me.btnMinimizar.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.btnMinimizar.TabIndex = 904
        Me.btnMinimizar.TabStop = False
        '
        'Capturo
        '
        Me.Capturo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Capturo.BackColor = System.Drawing.Color.FromArgb(CType(CType(103, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(1, Byte), Integer))
        Me.Capturo.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Capturo.Font = New System.Drawing.Font("Century Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Capturo.ForeColor = System.Drawing.Color.White
        Me.Capturo.Location = New System.Drawing.Point(915, 8)
        Me.Capturo.Name = "Capturo"
        Me.Capturo.ReadOnly = True
        Me.Capturo.Size = New System.Drawing.Size(202, 14)
        Me.Capturo.TabIndex = 2
        Me.Capturo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblEmpresa
        '
        Me.lblEmpresa.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblEmpresa.AutoSize = True
        Me.lblEmpresa.BackColor = System.Drawing.Color.FromArgb(CType(CType(103, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(1, Byte), Integer))
        Me.lblEmpresa.Font = New System.Drawing.Font("Century Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEmpresa.ForeColor = System.Drawing.Color.White
        Me.lblEmpresa.Location = New System.Drawing.Point(4, 5)
        Me.lblEmpresa.Name = "lblEmpresa"
        Me.lblEmpresa.Size = New System.Drawing.Size(191, 19)
        Me.lblEmpresa.TabIndex = 4
        Me.lblEmpresa.Text = "Requisición de Compra"
        Me.lblEmpresa.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'btnCerrar
        '
        Me.btnCerrar.AccessibleDescription = ""
        Me.btnCerrar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCerrar.Image = My.Resources.Resources.Icono_cerrar_FN
        Me.btnCerrar.Location = New System.Drawing.Point(1152, 2)
        Me.btnCerrar.Name = "btnCerrar"
        Me.btnCerrar.Size = New System.Drawing.Size(25, 25)
        Me.btnCerrar.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.btnCerrar.TabIndex = 0
        Me.btnCerrar.TabStop = False
        Me.btnCerrar.Tag = ""
        '
        'Fecha
        '
        Me.Fecha.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.Fecha.Location = New System.Drawing.Point(90, 37)
        Me.Fecha.Name = "Fecha"
        Me.Fecha.Size = New System.Drawing.Size(98, 20)
        Me.Fecha.TabIndex = 1
        Me.Fecha.Tag = "Fecha"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Century Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(11, 38)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(48, 17)
        Me.Label6.TabIndex = 826
        Me.Label6.Text = "Fecha:"
        '
        'Proveedor
        '
        Me.Proveedor.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.Proveedor.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Proveedor.Font = New System.Drawing.Font("Century Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Proveedor.Location = New System.Drawing.Point(90, 65)
        Me.Proveedor.Margin = New System.Windows.Forms.Padding(0)
        Me.Proveedor.Name = "Proveedor"
        Me.Proveedor.Size = New System.Drawing.Size(317, 24)
        Me.Proveedor.TabIndex = 2
        Me.Proveedor.Tag = "Proveedor"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Century Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(11, 68)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(74, 17)
        Me.Label13.TabIndex = 828
        Me.Label13.Text = "Proveedor:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Century Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(421, 68)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(60, 17)
        Me.Label1.TabIndex = 828
        Me.Label1.Text = "Cargo A:"
        '
        'CargoA
        '
        Me.CargoA.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.CargoA.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CargoA.Font = New System.Drawing.Font("Century Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CargoA.FormattingEnabled = True
        Me.CargoA.Items.AddRange(New Object() {"GASTOS ADMINISTRATIVOS", "GASTOS COMERCIO EXT.", "GASTOS EDIFICIO", "GASTOS GENERALES", "IMPUESTOS ESTATALES", "IMPUESTOS FEDERALES", "MANTENIMIENTO", "MANTO. EDIFICIO", "MANTO. MAQUINARIA", "MANTO. VEHICULOS", "NOMINAS", "PRODUCCION", "MANUFACTURA"})
        Me.CargoA.Location = New System.Drawing.Point(488, 65)
        Me.CargoA.Name = "CargoA"
        Me.CargoA.Size = New System.Drawing.Size(134, 24)
        Me.CargoA.TabIndex = 9
        Me.CargoA.Tag = "Cargo A"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Century Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(11, 147)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(64, 17)
        Me.Label5.TabIndex = 830
        Me.Label5.Text = "Tipo Req.:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Century Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(11, 175)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(64, 17)
        Me.Label2.TabIndex = 828
        Me.Label2.Text = "Prioridad:"
        '
        'Prioridad
        '
        Me.Prioridad.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.Prioridad.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Prioridad.Font = New System.Drawing.Font("Century Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Prioridad.FormattingEnabled = True
        Me.Prioridad.Items.AddRange(New Object() {"REGULAR", "URGENTE", "PROGRAMADA"})
        Me.Prioridad.Location = New System.Drawing.Point(89, 172)
        Me.Prioridad.Margin = New System.Windows.Forms.Padding(0)
        Me.Prioridad.Name = "Prioridad"
        Me.Prioridad.Size = New System.Drawing.Size(134, 24)
        Me.Prioridad.TabIndex = 6
        Me.Prioridad.Tag = "Prioridad"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Century Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(11, 122)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(52, 17)
        Me.Label3.TabIndex = 830
        Me.Label3.Text = "Depto.:"
        '
        'Depto
        '
        Me.Depto.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Depto.Font = New System.Drawing.Font("Century Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Depto.ForeColor = System.Drawing.Color.Black
        Me.Depto.Location = New System.Drawing.Point(90, 121)
        Me.Depto.Name = "Depto"
        Me.Depto.Size = New System.Drawing.Size(195, 21)
        Me.Depto.TabIndex = 4
        Me.Depto.Tag = "Departamento"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Century Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(421, 38)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(52, 17)
        Me.Label4.TabIndex = 830
        Me.Label4.Text = "Estatus:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Century Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(11, 96)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(76, 17)
        Me.Label7.TabIndex = 828
        Me.Label7.Text = "Solicitante:"
        '
        'Solicitante
        '
        Me.Solicitante.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.Solicitante.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Solicitante.Font = New System.Drawing.Font("Century Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Solicitante.FormattingEnabled = True
        Me.Solicitante.Location = New System.Drawing.Point(90, 93)
        Me.Solicitante.Margin = New System.Windows.Forms.Padding(0)
        Me.Solicitante.Name = "Solicitante"
        Me.Solicitante.Size = New System.Drawing.Size(288, 24)
        Me.Solicitante.TabIndex = 3
        Me.Solicitante.Tag = "Solicitante"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Century Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(421, 96)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(55, 16)
        Me.Label8.TabIndex = 828
        Me.Label8.Text = "No. SKU:"
        '
        'NoSKU
        '
        Me.NoSKU.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.NoSKU.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.NoSKU.Font = New System.Drawing.Font("Century Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NoSKU.FormattingEnabled = True
        Me.NoSKU.Location = New System.Drawing.Point(488, 93)
        Me.NoSKU.Name = "NoSKU"
        Me.NoSKU.Size = New System.Drawing.Size(134, 24)
        Me.NoSKU.TabIndex = 10
        Me.NoSKU.Tag = "No. de SKU"
        '
        'Linea
        '
        Me.Linea.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Linea.Font = New System.Drawing.Font("Century Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Linea.ForeColor = System.Drawing.Color.FromArgb(CType(CType(94, Byte), Integer), CType(CType(94, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.Linea.Location = New System.Drawing.Point(17, 228)
        Me.Linea.Name = "Linea"
        Me.Linea.ReadOnly = True
        Me.Linea.Size = New System.Drawing.Size(27, 21)
        Me.Linea.TabIndex = 21
        Me.Linea.Tag = "Descripción"
        '
        'Importe
        '
        Me.Importe.BackColor = System.Drawing.SystemColors.Window
        Me.Importe.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Importe.Font = New System.Drawing.Font("Century Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Importe.ForeColor = System.Drawing.Color.Black
        Me.Importe.Location = New System.Drawing.Point(767, 228)
        Me.Importe.Name = "Importe"
        Me.Importe.ReadOnly = True
        Me.Importe.Size = New System.Drawing.Size(73, 21)
        Me.Importe.TabIndex = 27
        Me.Importe.Tag = "Total"
        Me.Importe.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ClavePre
        '
        Me.ClavePre.BackColor = System.Drawing.SystemColors.Window
        Me.ClavePre.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ClavePre.Font = New System.Drawing.Font("Century Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ClavePre.ForeColor = System.Drawing.Color.Black
        Me.ClavePre.Location = New System.Drawing.Point(64, 664)
        Me.ClavePre.Name = "ClavePre"
        Me.ClavePre.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.ClavePre.Size = New System.Drawing.Size(73, 14)
        Me.ClavePre.TabIndex = 33
        Me.ClavePre.Tag = "No. Rev"
        Me.ClavePre.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Udm
        '
        Me.Udm.BackColor = System.Drawing.SystemColors.Window
        Me.Udm.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Udm.Font = New System.Drawing.Font("Century Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Udm.ForeColor = System.Drawing.Color.Black
        Me.Udm.Location = New System.Drawing.Point(532, 228)
        Me.Udm.Name = "Udm"
        Me.Udm.ReadOnly = True
        Me.Udm.Size = New System.Drawing.Size(73, 21)
        Me.Udm.TabIndex = 24
        Me.Udm.Tag = "UDM"
        Me.Udm.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Precio
        '
        Me.Precio.BackColor = System.Drawing.SystemColors.Window
        Me.Precio.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Precio.Font = New System.Drawing.Font("Century Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Precio.ForeColor = System.Drawing.Color.Black
        Me.Precio.Location = New System.Drawing.Point(688, 228)
        Me.Precio.Name = "Precio"
        Me.Precio.Size = New System.Drawing.Size(73, 21)
        Me.Precio.TabIndex = 26
        Me.Precio.Tag = "Precio"
        Me.Precio.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Century Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.Location = New System.Drawing.Point(782, 208)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(36, 16)
        Me.Label33.TabIndex = 873
        Me.Label33.Text = "Total"
        '
        'Cantidad
        '
        Me.Cantidad.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Cantidad.Font = New System.Drawing.Font("Century Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cantidad.ForeColor = System.Drawing.Color.FromArgb(CType(CType(94, Byte), Integer), CType(CType(94, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.Cantidad.Location = New System.Drawing.Point(609, 228)
        Me.Cantidad.Name = "Cantidad"
        Me.Cantidad.Size = New System.Drawing.Size(73, 21)
        Me.Cantidad.TabIndex = 25
        Me.Cantidad.Tag = "Cantidad"
        Me.Cantidad.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Century Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.Location = New System.Drawing.Point(701, 208)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(46, 16)
        Me.Label31.TabIndex = 874
        Me.Label31.Text = "Precio"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("Century Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.Location = New System.Drawing.Point(11, 661)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(47, 17)
        Me.Label36.TabIndex = 870
        Me.Label36.Text = "Clave:"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Century Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.Location = New System.Drawing.Point(541, 208)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(55, 16)
        Me.Label35.TabIndex = 871
        Me.Label35.Text = "U. de M."
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Century Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(613, 208)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(62, 16)
        Me.Label28.TabIndex = 872
        Me.Label28.Text = "Cantidad"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Century Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(19, 208)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(23, 16)
        Me.Label29.TabIndex = 875
        Me.Label29.Text = "Ln."
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Century Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(320, 208)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(78, 16)
        Me.Label30.TabIndex = 876
        Me.Label30.Text = "Descripción"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Century Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.Location = New System.Drawing.Point(84, 208)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(52, 16)
        Me.Label32.TabIndex = 877
        Me.Label32.Text = "Código"
        '
        'Codigo
        '
        Me.Codigo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.Codigo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Codigo.Font = New System.Drawing.Font("Century Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Codigo.FormattingEnabled = True
        Me.Codigo.Location = New System.Drawing.Point(50, 228)
        Me.Codigo.Name = "Codigo"
        Me.Codigo.Size = New System.Drawing.Size(124, 24)
        Me.Codigo.TabIndex = 22
        Me.Codigo.Tag = "Código"
        '
        'DGVDatos
        '
        Me.DGVDatos.AllowUserToAddRows = False
        Me.DGVDatos.AllowUserToDeleteRows = False
        Me.DGVDatos.AllowUserToOrderColumns = True
        Me.DGVDatos.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.DisplayedCells
        Me.DGVDatos.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(207, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.DGVDatos.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DGVDatos.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleHorizontal
        Me.DGVDatos.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(103, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(115, Byte), Integer))
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGVDatos.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DGVDatos.ColumnHeadersHeight = 30
        Me.DGVDatos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGVDatos.DefaultCellStyle = DataGridViewCellStyle2
        Me.DGVDatos.EnableHeadersVisualStyles = False
        Me.DGVDatos.GridColor = System.Drawing.Color.Silver
        Me.DGVDatos.Location = New System.Drawing.Point(8, 256)
        Me.DGVDatos.Name = "DGVDatos"
        Me.DGVDatos.ReadOnly = True
        Me.DGVDatos.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.FromArgb(CType(CType(207, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(217, Byte), Integer))
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGVDatos.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.DGVDatos.RowHeadersVisible = False
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.FromArgb(CType(CType(207, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(217, Byte), Integer))
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(53, Byte), Integer), CType(CType(101, Byte), Integer), CType(CType(122, Byte), Integer))
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.ScrollBar
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.Color.White
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGVDatos.RowsDefaultCellStyle = DataGridViewCellStyle4
        Me.DGVDatos.Size = New System.Drawing.Size(1160, 371)
        Me.DGVDatos.TabIndex = 32
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Century Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(103, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(1, Byte), Integer))
        Me.Label9.Location = New System.Drawing.Point(677, 68)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(56, 16)
        Me.Label9.TabIndex = 830
        Me.Label9.Text = "No. OC.:"
        '
        'NoOC
        '
        Me.NoOC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NoOC.Font = New System.Drawing.Font("Century Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NoOC.ForeColor = System.Drawing.Color.Black
        Me.NoOC.Location = New System.Drawing.Point(746, 65)
        Me.NoOC.Name = "NoOC"
        Me.NoOC.ReadOnly = True
        Me.NoOC.Size = New System.Drawing.Size(80, 21)
        Me.NoOC.TabIndex = 14
        Me.NoOC.TabStop = False
        Me.NoOC.Tag = "No. OC"
        Me.NoOC.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Century Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(103, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(1, Byte), Integer))
        Me.Label11.Location = New System.Drawing.Point(681, 40)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(315, 16)
        Me.Label11.TabIndex = 878
        Me.Label11.Text = "========== INFORMACION DE COMPRA =========="
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Century Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(103, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(1, Byte), Integer))
        Me.Label10.Location = New System.Drawing.Point(839, 68)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(76, 16)
        Me.Label10.TabIndex = 830
        Me.Label10.Text = "No. Recep.:"
        '
        'NoRecep
        '
        Me.NoRecep.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NoRecep.Font = New System.Drawing.Font("Century Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NoRecep.ForeColor = System.Drawing.Color.Black
        Me.NoRecep.Location = New System.Drawing.Point(914, 65)
        Me.NoRecep.Name = "NoRecep"
        Me.NoRecep.ReadOnly = True
        Me.NoRecep.Size = New System.Drawing.Size(80, 21)
        Me.NoRecep.TabIndex = 17
        Me.NoRecep.TabStop = False
        Me.NoRecep.Tag = "No. Recepción"
        Me.NoRecep.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Century Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(103, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(1, Byte), Integer))
        Me.Label12.Location = New System.Drawing.Point(677, 122)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(76, 16)
        Me.Label12.TabIndex = 830
        Me.Label12.Text = "Estatus O.C.:"
        '
        'EstatusOC
        '
        Me.EstatusOC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.EstatusOC.Font = New System.Drawing.Font("Century Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EstatusOC.ForeColor = System.Drawing.Color.Black
        Me.EstatusOC.Location = New System.Drawing.Point(680, 146)
        Me.EstatusOC.Name = "EstatusOC"
        Me.EstatusOC.ReadOnly = True
        Me.EstatusOC.Size = New System.Drawing.Size(146, 21)
        Me.EstatusOC.TabIndex = 16
        Me.EstatusOC.TabStop = False
        Me.EstatusOC.Tag = "EstatusOC"
        Me.EstatusOC.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Century Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.FromArgb(CType(CType(103, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(1, Byte), Integer))
        Me.Label14.Location = New System.Drawing.Point(839, 122)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(112, 16)
        Me.Label14.TabIndex = 830
        Me.Label14.Text = "Dias transcurridos:"
        '
        'DiasTrans
        '
        Me.DiasTrans.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.DiasTrans.Font = New System.Drawing.Font("Century Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DiasTrans.ForeColor = System.Drawing.Color.Black
        Me.DiasTrans.Location = New System.Drawing.Point(914, 146)
        Me.DiasTrans.Name = "DiasTrans"
        Me.DiasTrans.ReadOnly = True
        Me.DiasTrans.Size = New System.Drawing.Size(80, 21)
        Me.DiasTrans.TabIndex = 19
        Me.DiasTrans.TabStop = False
        Me.DiasTrans.Tag = "Dias transcurridos"
        Me.DiasTrans.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Century Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.FromArgb(CType(CType(103, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(1, Byte), Integer))
        Me.Label15.Location = New System.Drawing.Point(677, 94)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(70, 16)
        Me.Label15.TabIndex = 826
        Me.Label15.Text = "Fecha OC:"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Century Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.FromArgb(CType(CType(103, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(1, Byte), Integer))
        Me.Label16.Location = New System.Drawing.Point(839, 94)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(74, 16)
        Me.Label16.TabIndex = 826
        Me.Label16.Text = "Fecha Rec:"
        '
        'FechaOC
        '
        Me.FechaOC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FechaOC.Font = New System.Drawing.Font("Century Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FechaOC.ForeColor = System.Drawing.Color.Black
        Me.FechaOC.Location = New System.Drawing.Point(746, 93)
        Me.FechaOC.Name = "FechaOC"
        Me.FechaOC.ReadOnly = True
        Me.FechaOC.Size = New System.Drawing.Size(80, 21)
        Me.FechaOC.TabIndex = 15
        Me.FechaOC.TabStop = False
        Me.FechaOC.Tag = "Fecha OC"
        Me.FechaOC.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'FechaRecep
        '
        Me.FechaRecep.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FechaRecep.Font = New System.Drawing.Font("Century Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FechaRecep.ForeColor = System.Drawing.Color.Black
        Me.FechaRecep.Location = New System.Drawing.Point(914, 93)
        Me.FechaRecep.Name = "FechaRecep"
        Me.FechaRecep.ReadOnly = True
        Me.FechaRecep.Size = New System.Drawing.Size(80, 21)
        Me.FechaRecep.TabIndex = 18
        Me.FechaRecep.TabStop = False
        Me.FechaRecep.Tag = "Fecha Recep."
        Me.FechaRecep.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Century Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(858, 208)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(61, 16)
        Me.Label17.TabIndex = 828
        Me.Label17.Text = "Prioridad"
        '
        'PrioridadLin
        '
        Me.PrioridadLin.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.PrioridadLin.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.PrioridadLin.Font = New System.Drawing.Font("Century Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PrioridadLin.FormattingEnabled = True
        Me.PrioridadLin.Items.AddRange(New Object() {"REGULAR", "URGENTE", "PROGRAMADA"})
        Me.PrioridadLin.Location = New System.Drawing.Point(845, 227)
        Me.PrioridadLin.Margin = New System.Windows.Forms.Padding(0)
        Me.PrioridadLin.Name = "PrioridadLin"
        Me.PrioridadLin.Size = New System.Drawing.Size(92, 24)
        Me.PrioridadLin.TabIndex = 28
        Me.PrioridadLin.Tag = "Prioridad Lin."
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Century Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(955, 208)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(65, 16)
        Me.Label18.TabIndex = 828
        Me.Label18.Text = "Tipo Mov."
        '
        'TipoMov
        '
        Me.TipoMov.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.TipoMov.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.TipoMov.Font = New System.Drawing.Font("Century Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TipoMov.FormattingEnabled = True
        Me.TipoMov.Items.AddRange(New Object() {"ORDENAR", "COTIZAR"})
        Me.TipoMov.Location = New System.Drawing.Point(942, 227)
        Me.TipoMov.Margin = New System.Windows.Forms.Padding(0)
        Me.TipoMov.Name = "TipoMov"
        Me.TipoMov.Size = New System.Drawing.Size(92, 24)
        Me.TipoMov.TabIndex = 29
        Me.TipoMov.Tag = "Tipo Mov."
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Century Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.FromArgb(CType(CType(187, Byte), Integer), CType(CType(59, Byte), Integer), CType(CType(22, Byte), Integer))
        Me.Label19.Location = New System.Drawing.Point(5, 639)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(201, 16)
        Me.Label19.TabIndex = 878
        Me.Label19.Text = "===== PRE AUTORIZACION  ====="
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Century Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(11, 705)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(76, 17)
        Me.Label20.TabIndex = 828
        Me.Label20.Text = "Autorizada:"
        '
        'CboPre
        '
        Me.CboPre.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.CboPre.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CboPre.Enabled = False
        Me.CboPre.Font = New System.Drawing.Font("Century Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CboPre.Items.AddRange(New Object() {"SI", "NO"})
        Me.CboPre.Location = New System.Drawing.Point(89, 702)
        Me.CboPre.Margin = New System.Windows.Forms.Padding(0)
        Me.CboPre.Name = "CboPre"
        Me.CboPre.Size = New System.Drawing.Size(57, 24)
        Me.CboPre.TabIndex = 35
        '
        'NombrePre
        '
        Me.NombrePre.BackColor = System.Drawing.SystemColors.Window
        Me.NombrePre.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.NombrePre.Font = New System.Drawing.Font("Century Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NombrePre.ForeColor = System.Drawing.Color.Black
        Me.NombrePre.Location = New System.Drawing.Point(14, 684)
        Me.NombrePre.Name = "NombrePre"
        Me.NombrePre.ReadOnly = True
        Me.NombrePre.Size = New System.Drawing.Size(181, 14)
        Me.NombrePre.TabIndex = 34
        Me.NombrePre.Tag = "No. Rev"
        Me.NombrePre.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Century Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(11, 730)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(124, 17)
        Me.Label21.TabIndex = 870
        Me.Label21.Text = "Mótivo de rechazo:"
        '
        'MotivoPre
        '
        Me.MotivoPre.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.MotivoPre.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.MotivoPre.Enabled = False
        Me.MotivoPre.Font = New System.Drawing.Font("Century Gothic", 7.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MotivoPre.Location = New System.Drawing.Point(14, 747)
        Me.MotivoPre.Margin = New System.Windows.Forms.Padding(0)
        Me.MotivoPre.Name = "MotivoPre"
        Me.MotivoPre.Size = New System.Drawing.Size(181, 23)
        Me.MotivoPre.TabIndex = 36
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Century Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(265, 705)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(76, 17)
        Me.Label22.TabIndex = 828
        Me.Label22.Text = "Autorizada:"
        '
        'CboAut
        '
        Me.CboAut.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.CboAut.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CboAut.Enabled = False
        Me.CboAut.Font = New System.Drawing.Font("Century Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CboAut.Items.AddRange(New Object() {"SI", "NO"})
        Me.CboAut.Location = New System.Drawing.Point(343, 702)
        Me.CboAut.Margin = New System.Windows.Forms.Padding(0)
        Me.CboAut.Name = "CboAut"
        Me.CboAut.Size = New System.Drawing.Size(57, 24)
        Me.CboAut.TabIndex = 39
        '
        'MotivoAut
        '
        Me.MotivoAut.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.MotivoAut.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.MotivoAut.Enabled = False
        Me.MotivoAut.Font = New System.Drawing.Font("Century Gothic", 7.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MotivoAut.Location = New System.Drawing.Point(268, 747)
        Me.MotivoAut.Margin = New System.Windows.Forms.Padding(0)
        Me.MotivoAut.Name = "MotivoAut"
        Me.MotivoAut.Size = New System.Drawing.Size(181, 23)
        Me.MotivoAut.TabIndex = 40
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Century Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(265, 661)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(47, 17)
        Me.Label23.TabIndex = 870
        Me.Label23.Text = "Clave:"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Century Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(265, 730)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(124, 17)
        Me.Label24.TabIndex = 870
        Me.Label24.Text = "Mótivo de rechazo:"
        '
        'ClaveAut
        '
        Me.ClaveAut.BackColor = System.Drawing.SystemColors.Window
        Me.ClaveAut.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ClaveAut.Font = New System.Drawing.Font("Century Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ClaveAut.ForeColor = System.Drawing.Color.Black
        Me.ClaveAut.Location = New System.Drawing.Point(318, 664)
        Me.ClaveAut.Name = "ClaveAut"
        Me.ClaveAut.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.ClaveAut.Size = New System.Drawing.Size(73, 14)
        Me.ClaveAut.TabIndex = 37
        Me.ClaveAut.Tag = "No. Rev"
        Me.ClaveAut.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NombreAut
        '
        Me.NombreAut.BackColor = System.Drawing.SystemColors.Window
        Me.NombreAut.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.NombreAut.Font = New System.Drawing.Font("Century Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NombreAut.ForeColor = System.Drawing.Color.Black
        Me.NombreAut.Location = New System.Drawing.Point(268, 684)
        Me.NombreAut.Name = "NombreAut"
        Me.NombreAut.ReadOnly = True
        Me.NombreAut.Size = New System.Drawing.Size(181, 14)
        Me.NombreAut.TabIndex = 38
        Me.NombreAut.Tag = "No. Rev"
        Me.NombreAut.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Century Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.Color.FromArgb(CType(CType(187, Byte), Integer), CType(CType(59, Byte), Integer), CType(CType(22, Byte), Integer))
        Me.Label25.Location = New System.Drawing.Point(263, 639)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(192, 16)
        Me.Label25.TabIndex = 878
        Me.Label25.Text = "====== AUTORIZACION  ======"
        '
        'SubTotal
        '
        Me.SubTotal.BackColor = System.Drawing.SystemColors.Window
        Me.SubTotal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SubTotal.Font = New System.Drawing.Font("Century Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SubTotal.ForeColor = System.Drawing.Color.Black
        Me.SubTotal.Location = New System.Drawing.Point(773, 639)
        Me.SubTotal.Name = "SubTotal"
        Me.SubTotal.ReadOnly = True
        Me.SubTotal.Size = New System.Drawing.Size(88, 21)
        Me.SubTotal.TabIndex = 43
        Me.SubTotal.Tag = "Total"
        Me.SubTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Century Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(707, 641)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(65, 16)
        Me.Label26.TabIndex = 881
        Me.Label26.Text = "Sub-Total:"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Century Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(518, 642)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(61, 16)
        Me.Label27.TabIndex = 883
        Me.Label27.Text = "Móneda:"
        '
        'Moneda
        '
        Me.Moneda.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.Moneda.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Moneda.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Moneda.Font = New System.Drawing.Font("Century Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Moneda.ForeColor = System.Drawing.Color.Black
        Me.Moneda.Items.AddRange(New Object() {"PESOS - MXN", "DOLAR - USD"})
        Me.Moneda.Location = New System.Drawing.Point(582, 639)
        Me.Moneda.Name = "Moneda"
        Me.Moneda.Size = New System.Drawing.Size(100, 24)
        Me.Moneda.TabIndex = 42
        Me.Moneda.Tag = "Moneda"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Century Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.Location = New System.Drawing.Point(533, 750)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(46, 17)
        Me.Label34.TabIndex = 830
        Me.Label34.Text = "Notas:"
        '
        'Notas
        '
        Me.Notas.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Notas.Font = New System.Drawing.Font("Century Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Notas.ForeColor = System.Drawing.Color.Black
        Me.Notas.Location = New System.Drawing.Point(582, 747)
        Me.Notas.Multiline = True
        Me.Notas.Name = "Notas"
        Me.Notas.Size = New System.Drawing.Size(304, 23)
        Me.Notas.TabIndex = 44
        Me.Notas.Tag = "No PO"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("Century Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.Location = New System.Drawing.Point(936, 641)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(217, 16)
        Me.Label37.TabIndex = 885
        Me.Label37.Text = "BUSQUEDA POR No. DE REQUISICION"
        '
        'CboBusReq
        '
        Me.CboBusReq.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.CboBusReq.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CboBusReq.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.CboBusReq.Font = New System.Drawing.Font("Century Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CboBusReq.ForeColor = System.Drawing.Color.Black
        Me.CboBusReq.Location = New System.Drawing.Point(937, 661)
        Me.CboBusReq.Name = "CboBusReq"
        Me.CboBusReq.Size = New System.Drawing.Size(231, 24)
        Me.CboBusReq.TabIndex = 45
        Me.CboBusReq.Tag = "Planta"
        '
        'Estatus
        '
        Me.Estatus.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.Estatus.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Estatus.Enabled = False
        Me.Estatus.Font = New System.Drawing.Font("Century Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Estatus.Items.AddRange(New Object() {"PENDIENTE", "COTIZADA", "LIBERADA"})
        Me.Estatus.Location = New System.Drawing.Point(488, 37)
        Me.Estatus.Name = "Estatus"
        Me.Estatus.Size = New System.Drawing.Size(134, 24)
        Me.Estatus.TabIndex = 7
        Me.Estatus.Tag = "Estatus"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("Century Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.Location = New System.Drawing.Point(226, 37)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(108, 16)
        Me.Label38.TabIndex = 870
        Me.Label38.Text = "Admin. Compras:"
        '
        'AdminCompras
        '
        Me.AdminCompras.BackColor = System.Drawing.SystemColors.Window
        Me.AdminCompras.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.AdminCompras.Font = New System.Drawing.Font("Century Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AdminCompras.ForeColor = System.Drawing.Color.Black
        Me.AdminCompras.Location = New System.Drawing.Point(334, 37)
        Me.AdminCompras.Name = "AdminCompras"
        Me.AdminCompras.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.AdminCompras.Size = New System.Drawing.Size(73, 21)
        Me.AdminCompras.TabIndex = 18
        Me.AdminCompras.Tag = "Clave admin compras"
        Me.AdminCompras.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Font = New System.Drawing.Font("Century Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label39.Location = New System.Drawing.Point(1035, 179)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(127, 16)
        Me.Label39.TabIndex = 20
        Me.Label39.Text = "<F8 Ver Existencias >"
        '
        'Descripcion
        '
        Me.Descripcion.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.Descripcion.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Descripcion.Font = New System.Drawing.Font("Century Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Descripcion.FormattingEnabled = True
        Me.Descripcion.Location = New System.Drawing.Point(179, 228)
        Me.Descripcion.Name = "Descripcion"
        Me.Descripcion.Size = New System.Drawing.Size(348, 24)
        Me.Descripcion.TabIndex = 23
        Me.Descripcion.Tag = "Descripción"
        '
        'Id
        '
        Me.Id.BackColor = System.Drawing.SystemColors.Window
        Me.Id.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Id.Font = New System.Drawing.Font("Century Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Id.ForeColor = System.Drawing.Color.Black
        Me.Id.Location = New System.Drawing.Point(937, 750)
        Me.Id.Name = "Id"
        Me.Id.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.Id.ReadOnly = True
        Me.Id.Size = New System.Drawing.Size(39, 21)
        Me.Id.TabIndex = 41
        Me.Id.Tag = "No. Rev"
        Me.Id.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Id.Visible = False
        '
        'btnProcesar
        '
        Me.btnProcesar.BackColor = System.Drawing.Color.Transparent
        Me.btnProcesar.Enabled = False
        Me.btnProcesar.FlatAppearance.BorderSize = 0
        Me.btnProcesar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnProcesar.Font = New System.Drawing.Font("Century Gothic", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnProcesar.ForeColor = System.Drawing.Color.White
        Me.btnProcesar.Image = My.Resources.Resources.SendUp24
        Me.btnProcesar.Location = New System.Drawing.Point(625, 36)
        Me.btnProcesar.Name = "btnProcesar"
        Me.btnProcesar.Size = New System.Drawing.Size(28, 24)
        Me.btnProcesar.TabIndex = 8
        Me.btnProcesar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.btnProcesar, "Procesar")
        Me.btnProcesar.UseVisualStyleBackColor = False
        '
        'BtnSum
        '
        Me.BtnSum.BackColor = System.Drawing.Color.Transparent
        Me.BtnSum.Enabled = False
        Me.BtnSum.FlatAppearance.BorderSize = 0
        Me.BtnSum.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnSum.Font = New System.Drawing.Font("Century Gothic", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnSum.ForeColor = System.Drawing.Color.White
        Me.BtnSum.Image = My.Resources.Resources.signo_de_suma18
        Me.BtnSum.Location = New System.Drawing.Point(864, 637)
        Me.BtnSum.Name = "BtnSum"
        Me.BtnSum.Size = New System.Drawing.Size(22, 22)
        Me.BtnSum.TabIndex = 24
        Me.BtnSum.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.BtnSum, "Re-Calcular Total")
        Me.BtnSum.UseVisualStyleBackColor = False
        '
        'BtnCatMotivos
        '
        Me.BtnCatMotivos.Image = My.Resources.Resources.Cat24
        Me.BtnCatMotivos.Location = New System.Drawing.Point(198, 747)
        Me.BtnCatMotivos.Name = "BtnCatMotivos"
        Me.BtnCatMotivos.Size = New System.Drawing.Size(20, 19)
        Me.BtnCatMotivos.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.BtnCatMotivos.TabIndex = 879
        Me.BtnCatMotivos.TabStop = False
        Me.BtnCatMotivos.Tag = "UDM"
        '
        'btnCatSoli
        '
        Me.btnCatSoli.Image = My.Resources.Resources.Cat24
        Me.btnCatSoli.Location = New System.Drawing.Point(385, 95)
        Me.btnCatSoli.Name = "btnCatSoli"
        Me.btnCatSoli.Size = New System.Drawing.Size(20, 19)
        Me.btnCatSoli.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.btnCatSoli.TabIndex = 879
        Me.btnCatSoli.TabStop = False
        Me.btnCatSoli.Tag = "UDM"
        '
        'btnDel
        '
        Me.btnDel.FlatAppearance.BorderSize = 0
        Me.btnDel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDel.Image = My.Resources.Resources.Menos20
        Me.btnDel.Location = New System.Drawing.Point(1108, 226)
        Me.btnDel.Name = "btnDel"
        Me.btnDel.Size = New System.Drawing.Size(22, 22)
        Me.btnDel.TabIndex = 31
        Me.btnDel.UseVisualStyleBackColor = True
        '
        'btnAdd
        '
        Me.btnAdd.FlatAppearance.BorderSize = 0
        Me.btnAdd.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAdd.Image = My.Resources.Resources.Mas20
        Me.btnAdd.Location = New System.Drawing.Point(1067, 226)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(22, 22)
        Me.btnAdd.TabIndex = 30
        Me.btnAdd.UseVisualStyleBackColor = True
        '
        'BtnHistorial
        '
        Me.BtnHistorial.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(166, Byte), Integer), CType(CType(63, Byte), Integer))
        Me.BtnHistorial.FlatAppearance.BorderSize = 0
        Me.BtnHistorial.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnHistorial.Font = New System.Drawing.Font("Century Gothic", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnHistorial.ForeColor = System.Drawing.Color.White
        Me.BtnHistorial.Image = My.Resources.Resources.Historial24
        Me.BtnHistorial.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnHistorial.Location = New System.Drawing.Point(1007, 740)
        Me.BtnHistorial.Name = "BtnHistorial"
        Me.BtnHistorial.Size = New System.Drawing.Size(161, 30)
        Me.BtnHistorial.TabIndex = 47
        Me.BtnHistorial.Text = "Historial Requisiciónes"
        Me.BtnHistorial.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnHistorial.UseVisualStyleBackColor = False
        '
        'BtnDuplicar
        '
        Me.BtnDuplicar.BackColor = System.Drawing.Color.FromArgb(CType(CType(187, Byte), Integer), CType(CType(59, Byte), Integer), CType(CType(22, Byte), Integer))
        Me.BtnDuplicar.Enabled = False
        Me.BtnDuplicar.FlatAppearance.BorderSize = 0
        Me.BtnDuplicar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnDuplicar.Font = New System.Drawing.Font("Century Gothic", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnDuplicar.ForeColor = System.Drawing.Color.White
        Me.BtnDuplicar.Image = My.Resources.Resources.papel
        Me.BtnDuplicar.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnDuplicar.Location = New System.Drawing.Point(1007, 701)
        Me.BtnDuplicar.Name = "BtnDuplicar"
        Me.BtnDuplicar.Size = New System.Drawing.Size(161, 30)
        Me.BtnDuplicar.TabIndex = 46
        Me.BtnDuplicar.Text = "Duplicar Requisición"
        Me.BtnDuplicar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnDuplicar.UseVisualStyleBackColor = False
        '
        'btnImprimir
        '
        Me.btnImprimir.BackColor = System.Drawing.Color.SteelBlue
        Me.btnImprimir.Enabled = False
        Me.btnImprimir.FlatAppearance.BorderSize = 0
        Me.btnImprimir.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnImprimir.Font = New System.Drawing.Font("Century Gothic", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnImprimir.ForeColor = System.Drawing.Color.White
        Me.btnImprimir.Image = My.Resources.Resources.Print24
        Me.btnImprimir.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnImprimir.Location = New System.Drawing.Point(1026, 137)
        Me.btnImprimir.Name = "btnImprimir"
        Me.btnImprimir.Size = New System.Drawing.Size(142, 30)
        Me.btnImprimir.TabIndex = 50
        Me.btnImprimir.Text = "Imprimir Requisición"
        Me.btnImprimir.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnImprimir.UseVisualStyleBackColor = False
        '
        'BtnEliminar
        '
        Me.BtnEliminar.BackColor = System.Drawing.Color.Firebrick
        Me.BtnEliminar.Enabled = False
        Me.BtnEliminar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnEliminar.Font = New System.Drawing.Font("Century Gothic", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnEliminar.ForeColor = System.Drawing.Color.White
        Me.BtnEliminar.Image = My.Resources.Resources.Eliminar24
        Me.BtnEliminar.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnEliminar.Location = New System.Drawing.Point(1026, 104)
        Me.BtnEliminar.Name = "BtnEliminar"
        Me.BtnEliminar.Size = New System.Drawing.Size(142, 30)
        Me.BtnEliminar.TabIndex = 49
        Me.BtnEliminar.Text = "Eliminar Requisición"
        Me.BtnEliminar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnEliminar.UseVisualStyleBackColor = False
        '
        'BtnGrabar
        '
        Me.BtnGrabar.BackColor = System.Drawing.Color.SteelBlue
        Me.BtnGrabar.Enabled = False
        Me.BtnGrabar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnGrabar.Font = New System.Drawing.Font("Century Gothic", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnGrabar.ForeColor = System.Drawing.Color.White
        Me.BtnGrabar.Image = My.Resources.Resources.Guardar24
        Me.BtnGrabar.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnGrabar.Location = New System.Drawing.Point(1026, 71)
        Me.BtnGrabar.Name = "BtnGrabar"
        Me.BtnGrabar.Size = New System.Drawing.Size(142, 30)
        Me.BtnGrabar.TabIndex = 48
        Me.BtnGrabar.Text = "Grabar Requisición"
        Me.BtnGrabar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnGrabar.UseVisualStyleBackColor = False
        '
        'BtnNuevo
        '
        Me.BtnNuevo.BackColor = System.Drawing.Color.SteelBlue
        Me.BtnNuevo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnNuevo.Font = New System.Drawing.Font("Century Gothic", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnNuevo.ForeColor = System.Drawing.Color.White
        Me.BtnNuevo.Image = My.Resources.Resources.New24
        Me.BtnNuevo.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnNuevo.Location = New System.Drawing.Point(1026, 38)
        Me.BtnNuevo.Name = "BtnNuevo"
        Me.BtnNuevo.Size = New System.Drawing.Size(142, 30)
        Me.BtnNuevo.TabIndex = 0
        Me.BtnNuevo.Text = "Nueva Requisición"
        Me.BtnNuevo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnNuevo.UseVisualStyleBackColor = False
        '
        'TipoReq
        '
        Me.TipoReq.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.TipoReq.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.TipoReq.Font = New System.Drawing.Font("Century Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TipoReq.FormattingEnabled = True
        Me.TipoReq.Location = New System.Drawing.Point(90, 145)
        Me.TipoReq.Margin = New System.Windows.Forms.Padding(0)
        Me.TipoReq.Name = "TipoReq"
        Me.TipoReq.Size = New System.Drawing.Size(195, 24)
        Me.TipoReq.TabIndex = 5
        Me.TipoReq.Tag = "Tipo de Requisición"
        '
        'btnCatTipos
        '
        Me.btnCatTipos.Image = My.Resources.Resources.Cat24
        Me.btnCatTipos.Location = New System.Drawing.Point(288, 146)
        Me.btnCatTipos.Name = "btnCatTipos"
        Me.btnCatTipos.Size = New System.Drawing.Size(20, 19)
        Me.btnCatTipos.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.btnCatTipos.TabIndex = 879
        Me.btnCatTipos.TabStop = False
        Me.btnCatTipos.Tag = "UDM"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Font = New System.Drawing.Font("Century Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.Location = New System.Drawing.Point(421, 122)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(81, 16)
        Me.Label40.TabIndex = 870
        Me.Label40.Text = "Presupuesto:"
        '
        'Presupuesto
        '
        Me.Presupuesto.BackColor = System.Drawing.SystemColors.Window
        Me.Presupuesto.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Presupuesto.Font = New System.Drawing.Font("Century Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Presupuesto.ForeColor = System.Drawing.Color.Black
        Me.Presupuesto.Location = New System.Drawing.Point(521, 121)
        Me.Presupuesto.Name = "Presupuesto"
        Me.Presupuesto.ReadOnly = True
        Me.Presupuesto.Size = New System.Drawing.Size(101, 21)
        Me.Presupuesto.TabIndex = 11
        Me.Presupuesto.Tag = "Presupuesto"
        Me.Presupuesto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Font = New System.Drawing.Font("Century Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.Location = New System.Drawing.Point(421, 148)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(72, 16)
        Me.Label41.TabIndex = 870
        Me.Label41.Text = "Disponible:"
        '
        'Disponible
        '
        Me.Disponible.BackColor = System.Drawing.SystemColors.Window
        Me.Disponible.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Disponible.Font = New System.Drawing.Font("Century Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Disponible.ForeColor = System.Drawing.Color.Black
        Me.Disponible.Location = New System.Drawing.Point(521, 146)
        Me.Disponible.Name = "Disponible"
        Me.Disponible.ReadOnly = True
        Me.Disponible.Size = New System.Drawing.Size(101, 21)
        Me.Disponible.TabIndex = 12
        Me.Disponible.Tag = "Disponible"
        Me.Disponible.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Font = New System.Drawing.Font("Century Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.Location = New System.Drawing.Point(421, 175)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(52, 16)
        Me.Label42.TabIndex = 870
        Me.Label42.Text = "Cliente:"
        '
        'Cliente
        '
        Me.Cliente.BackColor = System.Drawing.SystemColors.Window
        Me.Cliente.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Cliente.Font = New System.Drawing.Font("Century Gothic", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cliente.ForeColor = System.Drawing.Color.Black
        Me.Cliente.Location = New System.Drawing.Point(488, 172)
        Me.Cliente.Name = "Cliente"
        Me.Cliente.ReadOnly = True
        Me.Cliente.Size = New System.Drawing.Size(165, 19)
        Me.Cliente.TabIndex = 13
        Me.Cliente.Tag = "Cliente"
        '
        'BtnIva8
        '
        Me.BtnIva8.BackColor = System.Drawing.Color.SteelBlue
        Me.BtnIva8.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtnIva8.FlatAppearance.BorderSize = 0
        Me.BtnIva8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnIva8.Font = New System.Drawing.Font("Century Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnIva8.ForeColor = System.Drawing.Color.White
        Me.BtnIva8.Location = New System.Drawing.Point(775, 666)
        Me.BtnIva8.Name = "BtnIva8"
        Me.BtnIva8.Size = New System.Drawing.Size(39, 22)
        Me.BtnIva8.TabIndex = 887
        Me.BtnIva8.Text = "8%"
        Me.BtnIva8.UseVisualStyleBackColor = False
        '
        'btnIva16
        '
        Me.btnIva16.BackColor = System.Drawing.Color.SteelBlue
        Me.btnIva16.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnIva16.FlatAppearance.BorderSize = 0
        Me.btnIva16.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnIva16.Font = New System.Drawing.Font("Century Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnIva16.ForeColor = System.Drawing.Color.White
        Me.btnIva16.Location = New System.Drawing.Point(821, 666)
        Me.btnIva16.Name = "btnIva16"
        Me.btnIva16.Size = New System.Drawing.Size(40, 22)
        Me.btnIva16.TabIndex = 888
        Me.btnIva16.Text = "16%"
        Me.btnIva16.UseVisualStyleBackColor = False
        '
        'btnIva0
        '
        Me.btnIva0.BackColor = System.Drawing.Color.SteelBlue
        Me.btnIva0.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnIva0.FlatAppearance.BorderSize = 0
        Me.btnIva0.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnIva0.Font = New System.Drawing.Font("Century Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnIva0.ForeColor = System.Drawing.Color.White
        Me.btnIva0.Location = New System.Drawing.Point(729, 666)
        Me.btnIva0.Name = "btnIva0"
        Me.btnIva0.Size = New System.Drawing.Size(39, 22)
        Me.btnIva0.TabIndex = 886
        Me.btnIva0.Text = "0%"
        Me.btnIva0.UseVisualStyleBackColor = False
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Font = New System.Drawing.Font("Century Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.ForeColor = System.Drawing.Color.Black
        Me.Label43.Location = New System.Drawing.Point(730, 719)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(39, 16)
        Me.Label43.TabIndex = 891
        Me.Label43.Text = "Total:"
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Font = New System.Drawing.Font("Century Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.ForeColor = System.Drawing.Color.Black
        Me.Label44.Location = New System.Drawing.Point(729, 695)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(41, 16)
        Me.Label44.TabIndex = 892
        Me.Label44.Text = "I.V.A.:"
        '
        'Total
        '
        Me.Total.BackColor = System.Drawing.Color.White
        Me.Total.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Total.Font = New System.Drawing.Font("Century Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Total.ForeColor = System.Drawing.Color.Black
        Me.Total.Location = New System.Drawing.Point(773, 718)
        Me.Total.Name = "Total"
        Me.Total.ReadOnly = True
        Me.Total.Size = New System.Drawing.Size(88, 21)
        Me.Total.TabIndex = 890
        Me.Total.Tag = "Total"
        Me.Total.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Iva
        '
        Me.Iva.BackColor = System.Drawing.Color.White
        Me.Iva.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Iva.Font = New System.Drawing.Font("Century Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Iva.ForeColor = System.Drawing.Color.Black
        Me.Iva.Location = New System.Drawing.Point(773, 694)
        Me.Iva.Name = "Iva"
        Me.Iva.ReadOnly = True
        Me.Iva.Size = New System.Drawing.Size(88, 21)
        Me.Iva.TabIndex = 889
        Me.Iva.Tag = "IVA"
        Me.Iva.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'PrcIva
        '
        Me.PrcIva.Location = New System.Drawing.Point(937, 724)
        Me.PrcIva.Name = "PrcIva"
        Me.PrcIva.Size = New System.Drawing.Size(39, 20)
        Me.PrcIva.TabIndex = 893
        Me.PrcIva.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.PrcIva.Visible = False
        '
        'MonedaSKU
        '
        Me.MonedaSKU.AutoSize = True
        Me.MonedaSKU.Font = New System.Drawing.Font("Century Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MonedaSKU.Location = New System.Drawing.Point(625, 123)
        Me.MonedaSKU.Name = "MonedaSKU"
        Me.MonedaSKU.Size = New System.Drawing.Size(11, 16)
        Me.MonedaSKU.TabIndex = 870
        Me.MonedaSKU.Text = " "
        '
        'TC
        '
        Me.TC.AutoSize = True
        Me.TC.Font = New System.Drawing.Font("Century Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TC.Location = New System.Drawing.Point(623, 672)
        Me.TC.Name = "TC"
        Me.TC.Size = New System.Drawing.Size(11, 16)
        Me.TC.TabIndex = 894
        Me.TC.Text = " "
        Me.TC.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Font = New System.Drawing.Font("Century Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.Location = New System.Drawing.Point(518, 670)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(105, 16)
        Me.Label45.TabIndex = 883
        Me.Label45.Text = "Tipo de Cambio:"
        '
        'FrmRequisicion
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(1178, 781)
        Me.Controls.Add(Me.TC)
        Me.Controls.Add(Me.PrcIva)
        Me.Controls.Add(Me.Label43)
        Me.Controls.Add(Me.Label44)
        Me.Controls.Add(Me.Total)
        Me.Controls.Add(Me.Iva)
        Me.Controls.Add(Me.BtnIva8)
        Me.Controls.Add(Me.btnIva16)
        Me.Controls.Add(Me.btnIva0)
        Me.Controls.Add(Me.Label37)
        Me.Controls.Add(Me.CboBusReq)
        Me.Controls.Add(Me.Label45)
        Me.Controls.Add(Me.Label27)
        Me.Controls.Add(Me.Moneda)
        Me.Controls.Add(Me.SubTotal)
        Me.Controls.Add(Me.Label26)
        Me.Controls.Add(Me.BtnCatMotivos)
        Me.Controls.Add(Me.btnCatTipos)
        Me.Controls.Add(Me.btnCatSoli)
        Me.Controls.Add(Me.FechaRecep)
        Me.Controls.Add(Me.NoRecep)
        Me.Controls.Add(Me.FechaOC)
        Me.Controls.Add(Me.NoOC)
        Me.Controls.Add(Me.Label25)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.btnDel)
        Me.Controls.Add(Me.btnAdd)
        Me.Controls.Add(Me.Linea)
        Me.Controls.Add(Me.NombreAut)
        Me.Controls.Add(Me.Importe)
        Me.Controls.Add(Me.Id)
        Me.Controls.Add(Me.Cliente)
        Me.Controls.Add(Me.Disponible)
        Me.Controls.Add(Me.Presupuesto)
        Me.Controls.Add(Me.AdminCompras)
        Me.Controls.Add(Me.ClaveAut)
        Me.Controls.Add(Me.NombrePre)
        Me.Controls.Add(Me.ClavePre)
        Me.Controls.Add(Me.Udm)
        Me.Controls.Add(Me.Precio)
        Me.Controls.Add(Me.Label33)
        Me.Controls.Add(Me.Cantidad)
        Me.Controls.Add(Me.MonedaSKU)
        Me.Controls.Add(Me.Label42)
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.Label41)
        Me.Controls.Add(Me.Label31)
        Me.Controls.Add(Me.Label40)
        Me.Controls.Add(Me.Label39)
        Me.Controls.Add(Me.Label38)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.Label36)
        Me.Controls.Add(Me.Label35)
        Me.Controls.Add(Me.Label28)
        Me.Controls.Add(Me.Label29)
        Me.Controls.Add(Me.Label30)
        Me.Controls.Add(Me.Label32)
        Me.Controls.Add(Me.Descripcion)
        Me.Controls.Add(Me.Codigo)
        Me.Controls.Add(Me.DGVDatos)
        Me.Controls.Add(Me.EstatusOC)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.DiasTrans)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Depto)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Notas)
        Me.Controls.Add(Me.Label34)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.NoSKU)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Estatus)
        Me.Controls.Add(Me.CargoA)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TipoReq)
        Me.Controls.Add(Me.Solicitante)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.TipoMov)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.PrioridadLin)
        Me.Controls.Add(Me.MotivoAut)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.CboAut)
        Me.Controls.Add(Me.MotivoPre)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.CboPre)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.Prioridad)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Proveedor)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Fecha)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.BtnHistorial)
        Me.Controls.Add(Me.BtnDuplicar)
        Me.Controls.Add(Me.btnProcesar)
        Me.Controls.Add(Me.BtnSum)
        Me.Controls.Add(Me.btnImprimir)
        Me.Controls.Add(Me.BtnEliminar)
        Me.Controls.Add(Me.BtnGrabar)
        Me.Controls.Add(Me.BtnNuevo)
        Me.Controls.Add(Me.PanelBarraTitulo)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmRequisicion"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Requisición Electrónica"
        Me.PanelBarraTitulo.ResumeLayout(False)
        Me.PanelBarraTitulo.PerformLayout()
        CType(Me.btnMinimizar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnCerrar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DGVDatos, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BtnCatMotivos, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnCatSoli, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BindingSource1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnCatTipos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub


    Friend WithEvents PanelBarraTitulo As Panel
    Friend WithEvents NoReq As TextBox
    Friend WithEvents btnMinimizar As PictureBox
    Friend WithEvents Capturo As TextBox
    Friend WithEvents lblEmpresa As Label
    Friend WithEvents btnCerrar As PictureBox
    Friend WithEvents btnImprimir As Button
    Friend WithEvents BtnEliminar As Button
    Friend WithEvents BtnGrabar As Button
    Friend WithEvents BtnNuevo As Button
    Friend WithEvents Fecha As DateTimePicker
    Friend WithEvents Label6 As Label
    Friend WithEvents Proveedor As ComboBox
    Friend WithEvents Label13 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents CargoA As ComboBox
    Friend WithEvents Label5 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Prioridad As ComboBox
    Friend WithEvents Label3 As Label
    Friend WithEvents Depto As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents Solicitante As ComboBox
    Friend WithEvents Label8 As Label
    Friend WithEvents NoSKU As ComboBox
    Friend WithEvents btnDel As Button
    Friend WithEvents btnAdd As Button
    Friend WithEvents Linea As TextBox
    Friend WithEvents Importe As TextBox
    Friend WithEvents ClavePre As TextBox
    Friend WithEvents Udm As TextBox
    Friend WithEvents Precio As TextBox
    Friend WithEvents Label33 As Label
    Friend WithEvents Cantidad As TextBox
    Friend WithEvents Label31 As Label
    Friend WithEvents Label36 As Label
    Friend WithEvents Label35 As Label
    Friend WithEvents Label28 As Label
    Friend WithEvents Label29 As Label
    Friend WithEvents Label30 As Label
    Friend WithEvents Label32 As Label
    Friend WithEvents Codigo As ComboBox
    Friend WithEvents DGVDatos As DataGridView
    Friend WithEvents Label9 As Label
    Friend WithEvents NoOC As TextBox
    Friend WithEvents Label11 As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents NoRecep As TextBox
    Friend WithEvents Label12 As Label
    Friend WithEvents EstatusOC As TextBox
    Friend WithEvents Label14 As Label
    Friend WithEvents DiasTrans As TextBox
    Friend WithEvents Label15 As Label
    Friend WithEvents Label16 As Label
    Friend WithEvents FechaOC As TextBox
    Friend WithEvents FechaRecep As TextBox
    Friend WithEvents btnCatSoli As PictureBox
End Class
