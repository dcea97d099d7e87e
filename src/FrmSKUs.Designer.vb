Partial Class FrmSKUs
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmSKUs))
        Me.PanelBarraTitulo = New System.Windows.Forms.Panel()
        Me.btnMinimizar = New System.Windows.Forms.PictureBox()
        Me.Capturo = New System.Windows.Forms.TextBox()
        Me.lblEmpresa = New System.Windows.Forms.Label()
        Me.btnCerrar = New System.Windows.Forms.PictureBox()
        Me.NoReg = New System.Windows.Forms.TextBox()
        Me.BindingSource1 = New System.Windows.Forms.BindingSource(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnAutPresupuesto = New System.Windows.Forms.Button()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.CboBusSKU = New System.Windows.Forms.ComboBox()
        Me.BtnIva8 = New System.Windows.Forms.Button()
        Me.FechaEnt = New System.Windows.Forms.DateTimePicker()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Id = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.MonedaOC = New System.Windows.Forms.ComboBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Notas = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.PrcIva = New System.Windows.Forms.TextBox()
        Me.btnIva16 = New System.Windows.Forms.Button()
        Me.btnIva0 = New System.Windows.Forms.Button()
        Me.btnSubTotal = New System.Windows.Forms.Button()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Total = New System.Windows.Forms.TextBox()
        Me.Iva = New System.Windows.Forms.TextBox()
        Me.SubTotal = New System.Windows.Forms.TextBox()
        Me.btnDelReg = New System.Windows.Forms.Button()
        Me.btnAddReg = New System.Windows.Forms.Button()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Importe = New System.Windows.Forms.TextBox()
        Me.Precio = New System.Windows.Forms.TextBox()
        Me.Udm = New System.Windows.Forms.TextBox()
        Me.Cantidad = New System.Windows.Forms.TextBox()
        Me.Linea = New System.Windows.Forms.TextBox()
        Me.btnImprimir = New System.Windows.Forms.Button()
        Me.btnHistorial = New System.Windows.Forms.Button()
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.btnGrabar = New System.Windows.Forms.Button()
        Me.btnNuevo = New System.Windows.Forms.Button()
        Me.TipoSKU = New System.Windows.Forms.ComboBox()
        Me.NoCotizacion = New System.Windows.Forms.ComboBox()
        Me.Cliente = New System.Windows.Forms.ComboBox()
        Me.Fecha = New System.Windows.Forms.DateTimePicker()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Direccion = New System.Windows.Forms.TextBox()
        Me.DGVArticulos = New System.Windows.Forms.DataGridView()
        Me.NoOrdenC = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.MonedaSKU = New System.Windows.Forms.ComboBox()
        Me.NoSKU = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Presupuesto = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Utilizado = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Disponible = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Proyecto = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Responsable = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.FechaFac = New System.Windows.Forms.TextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.NoFactura = New System.Windows.Forms.TextBox()
        Me.Codigo = New System.Windows.Forms.TextBox()
        Me.Descripcion = New System.Windows.Forms.TextBox()
        Me.btnCerrarSKU = New System.Windows.Forms.Button()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Aplicacion = New System.Windows.Forms.ComboBox()
        Me.btnMail = New System.Windows.Forms.Button()
        Me.Consecutivo = New System.Windows.Forms.TextBox()
        Me.PrcIns = New System.Windows.Forms.TextBox()
        Me.PrcMaq = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Requisitor = New System.Windows.Forms.TextBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.EstatusSKU = New System.Windows.Forms.TextBox()
        Me.PanelBarraTitulo.SuspendLayout()
        CType(Me.btnMinimizar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnCerrar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BindingSource1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DGVArticulos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PanelBarraTitulo
        '
        Me.PanelBarraTitulo.BackColor = System.Drawing.Color.FromArgb(CType(CType(103, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(1, Byte), Integer))
        Me.PanelBarraTitulo.Controls.Add(Me.btnMinimizar)
        Me.PanelBarraTitulo.Controls.Add(Me.Capturo)
        Me.PanelBarraTitulo.Controls.Add(Me.lblEmpresa)
        Me.PanelBarraTitulo.Controls.Add(Me.btnCerrar)
        Me.PanelBarraTitulo.Controls.Add(Me.NoReg)
        Me.PanelBarraTitulo.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelBarraTitulo.Location = New System.Drawing.Point(0, 0)
        Me.PanelBarraTitulo.Name = "PanelBarraTitulo"
        Me.PanelBarraTitulo.Size = New System.Drawing.Size(1130, 30)
        Me.PanelBarraTitulo.TabIndex = 10
        '
        'btnMinimizar
        '
        Me.btnMinimizar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnMinimizar.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnMinimizar.Image = My.Resources.Resources.Icono_Minimizar
        Me.btnMinimizar.Location = New System.Drawing.Point(1073, 2)
        Me.btnMinimizar.Name = "btnMinimizar"
        Me.btnMinimizar.Size = New System.Drawing.Size(25, 25)
        Me.btnMinimizar.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.btnMinimizar.TabIndex = 906
        Me.btnMinimizar.TabStop = False
        '
        'Capturo
        '
        Me.Capturo.BackColor = System.Drawing.Color.FromArgb(CType(CType(103, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(1, Byte), Integer))
        Me.Capturo.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Capturo.Font = New System.Drawing.Font("Century Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Capturo.ForeColor = System.Drawing.Color.White
        Me.Capturo.Location = New System.Drawing.Point(849, 8)
        Me.Capturo.Name = "Capturo"
        Me.Capturo.ReadOnly = True
        Me.Capturo.Size = New System.Drawing.Size(193, 14)
        Me.Capturo.TabIndex = 1
        Me.Capturo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblEmpresa
        '
        Me.lblEmpresa.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblEmpresa.AutoSize = True
        Me.lblEmpresa.BackColor = System.Drawing.Color.FromArgb(CType(CType(103, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(1, Byte), Integer))
        Me.lblEmpresa.Font = New System.Drawing.Font("Century Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEmpresa.ForeColor = System.Drawing.Color.White
        Me.lblEmpresa.Location = New System.Drawing.Point(9, 5)
        Me.lblEmpresa.Name = "lblEmpresa"
        Me.lblEmpresa.Size = New System.Drawing.Size(43, 19)
        Me.lblEmpresa.TabIndex = 4
        Me.lblEmpresa.Text = "SKUs"
        Me.lblEmpresa.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'btnCerrar
        '
        Me.btnCerrar.AccessibleDescription = ""
        Me.btnCerrar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCerrar.Image = My.Resources.Resources.Icono_cerrar_FN
        Me.btnCerrar.Location = New System.Drawing.Point(1104, 2)
        Me.btnCerrar.Name = "btnCerrar"
        Me.btnCerrar.Size = New System.Drawing.Size(25, 25)
        Me.btnCerrar.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.btnCerrar.TabIndex = 0
        Me.btnCerrar.TabStop = False
        Me.btnCerrar.Tag = ""
        '
        'NoReg
        '
        Me.NoReg.BackColor = System.Drawing.Color.FromArgb(CType(CType(103, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(1, Byte), Integer))
        Me.NoReg.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.NoReg.Font = New System.Drawing.Font("Century Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NoReg.ForeColor = System.Drawing.Color.White
        Me.NoReg.Location = New System.Drawing.Point(69, 5)
        Me.NoReg.Name = "NoReg"
        Me.NoReg.ReadOnly = True
        Me.NoReg.Size = New System.Drawing.Size(94, 20)
        Me.NoReg.TabIndex = 0
        '
        'btnAutPresupuesto
        '
        Me.btnAutPresupuesto.FlatAppearance.BorderSize = 0
        Me.btnAutPresupuesto.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAutPresupuesto.Image = My.Resources.Resources.Mas20
        Me.btnAutPresupuesto.Location = New System.Drawing.Point(732, 142)
        Me.btnAutPresupuesto.Name = "btnAutPresupuesto"
        Me.btnAutPresupuesto.Size = New System.Drawing.Size(22, 22)
        Me.btnAutPresupuesto.TabIndex = 20
        Me.ToolTip1.SetToolTip(Me.btnAutPresupuesto, "Aumentar presupuesto...")
        Me.btnAutPresupuesto.UseVisualStyleBackColor = True
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("Century Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.Location = New System.Drawing.Point(6, 707)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(161, 16)
        Me.Label37.TabIndex = 954
        Me.Label37.Text = "BUSQUEDA POR No. DE SKU"
        '
        'CboBusSKU
        '
        Me.CboBusSKU.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.CboBusSKU.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CboBusSKU.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.CboBusSKU.Font = New System.Drawing.Font("Century Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CboBusSKU.ForeColor = System.Drawing.Color.Navy
        Me.CboBusSKU.Location = New System.Drawing.Point(173, 704)
        Me.CboBusSKU.Name = "CboBusSKU"
        Me.CboBusSKU.Size = New System.Drawing.Size(227, 24)
        Me.CboBusSKU.TabIndex = 48
        Me.CboBusSKU.Tag = "Planta"
        '
        'BtnIva8
        '
        Me.BtnIva8.BackColor = System.Drawing.Color.SteelBlue
        Me.BtnIva8.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtnIva8.FlatAppearance.BorderSize = 0
        Me.BtnIva8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnIva8.Font = New System.Drawing.Font("Century Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnIva8.ForeColor = System.Drawing.Color.White
        Me.BtnIva8.Location = New System.Drawing.Point(1032, 360)
        Me.BtnIva8.Name = "BtnIva8"
        Me.BtnIva8.Size = New System.Drawing.Size(39, 22)
        Me.BtnIva8.TabIndex = 39
        Me.BtnIva8.Text = "8%"
        Me.BtnIva8.UseVisualStyleBackColor = False
        '
        'FechaEnt
        '
        Me.FechaEnt.CalendarFont = New System.Drawing.Font("Century Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FechaEnt.Font = New System.Drawing.Font("Century Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FechaEnt.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.FechaEnt.Location = New System.Drawing.Point(286, 40)
        Me.FechaEnt.Name = "FechaEnt"
        Me.FechaEnt.Size = New System.Drawing.Size(101, 21)
        Me.FechaEnt.TabIndex = 5
        Me.FechaEnt.Tag = "Fecha de Entrega"
        Me.FechaEnt.Value = New Date(2019, 11, 13, 0, 0, 0, 0)
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Century Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(210, 42)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(72, 17)
        Me.Label7.TabIndex = 950
        Me.Label7.Text = "Fecha Ent.:"
        '
        'Id
        '
        Me.Id.BackColor = System.Drawing.Color.AliceBlue
        Me.Id.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Id.Enabled = False
        Me.Id.ForeColor = System.Drawing.SystemColors.Control
        Me.Id.Location = New System.Drawing.Point(525, 708)
        Me.Id.Name = "Id"
        Me.Id.Size = New System.Drawing.Size(73, 20)
        Me.Id.TabIndex = 49
        Me.Id.TabStop = False
        Me.Id.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Id.Visible = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Century Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(899, 464)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(86, 17)
        Me.Label6.TabIndex = 949
        Me.Label6.Text = "Móneda OC.:"
        '
        'MonedaOC
        '
        Me.MonedaOC.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.MonedaOC.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.MonedaOC.BackColor = System.Drawing.Color.White
        Me.MonedaOC.Font = New System.Drawing.Font("Century Gothic", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MonedaOC.ForeColor = System.Drawing.Color.Navy
        Me.MonedaOC.FormattingEnabled = True
        Me.MonedaOC.Items.AddRange(New Object() {"PESOS - MXN", "DOLAR - USD" & Global.Microsoft.VisualBasic.ChrW(9)})
        Me.MonedaOC.Location = New System.Drawing.Point(987, 462)
        Me.MonedaOC.Name = "MonedaOC"
        Me.MonedaOC.Size = New System.Drawing.Size(128, 24)
        Me.MonedaOC.TabIndex = 44
        Me.MonedaOC.Tag = "Móneda OC"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Century Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.Black
        Me.Label22.Location = New System.Drawing.Point(888, 495)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(96, 17)
        Me.Label22.TabIndex = 948
        Me.Label22.Text = "Notas Internas:"
        '
        'Notas
        '
        Me.Notas.BackColor = System.Drawing.Color.White
        Me.Notas.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Notas.Font = New System.Drawing.Font("Century Gothic", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Notas.ForeColor = System.Drawing.Color.Navy
        Me.Notas.Location = New System.Drawing.Point(888, 515)
        Me.Notas.Multiline = True
        Me.Notas.Name = "Notas"
        Me.Notas.Size = New System.Drawing.Size(227, 62)
        Me.Notas.TabIndex = 45
        Me.Notas.Tag = "Notas Internas"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.ForeColor = System.Drawing.Color.Navy
        Me.Label21.Location = New System.Drawing.Point(983, 303)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(64, 13)
        Me.Label21.TabIndex = 947
        Me.Label21.Text = "PRC. I.V.A.:"
        Me.Label21.Visible = False
        '
        'PrcIva
        '
        Me.PrcIva.Location = New System.Drawing.Point(1053, 300)
        Me.PrcIva.Name = "PrcIva"
        Me.PrcIva.Size = New System.Drawing.Size(62, 20)
        Me.PrcIva.TabIndex = 36
        Me.PrcIva.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.PrcIva.Visible = False
        '
        'btnIva16
        '
        Me.btnIva16.BackColor = System.Drawing.Color.SteelBlue
        Me.btnIva16.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnIva16.FlatAppearance.BorderSize = 0
        Me.btnIva16.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnIva16.Font = New System.Drawing.Font("Century Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnIva16.ForeColor = System.Drawing.Color.White
        Me.btnIva16.Location = New System.Drawing.Point(1075, 360)
        Me.btnIva16.Name = "btnIva16"
        Me.btnIva16.Size = New System.Drawing.Size(40, 22)
        Me.btnIva16.TabIndex = 40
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
        Me.btnIva0.Location = New System.Drawing.Point(989, 360)
        Me.btnIva0.Name = "btnIva0"
        Me.btnIva0.Size = New System.Drawing.Size(39, 22)
        Me.btnIva0.TabIndex = 38
        Me.btnIva0.Text = "0%"
        Me.btnIva0.UseVisualStyleBackColor = False
        '
        'btnSubTotal
        '
        Me.btnSubTotal.BackColor = System.Drawing.Color.SteelBlue
        Me.btnSubTotal.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSubTotal.FlatAppearance.BorderSize = 0
        Me.btnSubTotal.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSubTotal.Font = New System.Drawing.Font("Century Gothic", 8.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSubTotal.ForeColor = System.Drawing.Color.White
        Me.btnSubTotal.Image = My.Resources.Resources.Plus
        Me.btnSubTotal.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSubTotal.Location = New System.Drawing.Point(989, 326)
        Me.btnSubTotal.Name = "btnSubTotal"
        Me.btnSubTotal.Size = New System.Drawing.Size(125, 29)
        Me.btnSubTotal.TabIndex = 37
        Me.btnSubTotal.Text = "Totalizar     "
        Me.btnSubTotal.UseVisualStyleBackColor = False
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Century Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.Black
        Me.Label20.Location = New System.Drawing.Point(944, 438)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(40, 17)
        Me.Label20.TabIndex = 944
        Me.Label20.Text = "Total:"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Century Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.Black
        Me.Label19.Location = New System.Drawing.Point(943, 414)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(41, 17)
        Me.Label19.TabIndex = 945
        Me.Label19.Text = "I.V.A.:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Century Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(918, 390)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(66, 17)
        Me.Label3.TabIndex = 946
        Me.Label3.Text = "Sub-Total:"
        '
        'Total
        '
        Me.Total.BackColor = System.Drawing.Color.White
        Me.Total.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Total.Font = New System.Drawing.Font("Century Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Total.ForeColor = System.Drawing.Color.Navy
        Me.Total.Location = New System.Drawing.Point(987, 437)
        Me.Total.Name = "Total"
        Me.Total.ReadOnly = True
        Me.Total.Size = New System.Drawing.Size(128, 21)
        Me.Total.TabIndex = 43
        Me.Total.Tag = "Total"
        Me.Total.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Iva
        '
        Me.Iva.BackColor = System.Drawing.Color.White
        Me.Iva.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Iva.Font = New System.Drawing.Font("Century Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Iva.ForeColor = System.Drawing.Color.Navy
        Me.Iva.Location = New System.Drawing.Point(987, 413)
        Me.Iva.Name = "Iva"
        Me.Iva.ReadOnly = True
        Me.Iva.Size = New System.Drawing.Size(128, 21)
        Me.Iva.TabIndex = 42
        Me.Iva.Tag = "IVA"
        Me.Iva.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'SubTotal
        '
        Me.SubTotal.BackColor = System.Drawing.Color.White
        Me.SubTotal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SubTotal.Font = New System.Drawing.Font("Century Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SubTotal.ForeColor = System.Drawing.Color.Navy
        Me.SubTotal.Location = New System.Drawing.Point(987, 389)
        Me.SubTotal.Name = "SubTotal"
        Me.SubTotal.ReadOnly = True
        Me.SubTotal.Size = New System.Drawing.Size(128, 21)
        Me.SubTotal.TabIndex = 41
        Me.SubTotal.Tag = "Sub Total"
        Me.SubTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnDelReg
        '
        Me.btnDelReg.BackColor = System.Drawing.Color.Firebrick
        Me.btnDelReg.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnDelReg.Enabled = False
        Me.btnDelReg.FlatAppearance.BorderSize = 0
        Me.btnDelReg.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDelReg.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDelReg.ForeColor = System.Drawing.Color.White
        Me.btnDelReg.Location = New System.Drawing.Point(1006, 256)
        Me.btnDelReg.Name = "btnDelReg"
        Me.btnDelReg.Size = New System.Drawing.Size(103, 22)
        Me.btnDelReg.TabIndex = 35
        Me.btnDelReg.Text = "Borrar Linea"
        Me.btnDelReg.UseVisualStyleBackColor = False
        '
        'btnAddReg
        '
        Me.btnAddReg.BackColor = System.Drawing.Color.SeaGreen
        Me.btnAddReg.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnAddReg.Enabled = False
        Me.btnAddReg.FlatAppearance.BorderSize = 0
        Me.btnAddReg.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAddReg.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAddReg.ForeColor = System.Drawing.Color.White
        Me.btnAddReg.Location = New System.Drawing.Point(883, 256)
        Me.btnAddReg.Name = "btnAddReg"
        Me.btnAddReg.Size = New System.Drawing.Size(103, 22)
        Me.btnAddReg.TabIndex = 34
        Me.btnAddReg.Text = "Agregar Linea"
        Me.btnAddReg.UseVisualStyleBackColor = False
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Century Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(79, 238)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(85, 16)
        Me.Label11.TabIndex = 943
        Me.Label11.Text = "Código Prod."
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Century Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.Black
        Me.Label16.Location = New System.Drawing.Point(812, 238)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(36, 16)
        Me.Label16.TabIndex = 936
        Me.Label16.Text = "Total"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Century Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Black
        Me.Label15.Location = New System.Drawing.Point(718, 238)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(46, 16)
        Me.Label15.TabIndex = 937
        Me.Label15.Text = "Precio"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Century Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(554, 239)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(55, 16)
        Me.Label4.TabIndex = 940
        Me.Label4.Text = "U. de M."
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Century Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Black
        Me.Label14.Location = New System.Drawing.Point(627, 238)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(62, 16)
        Me.Label14.TabIndex = 939
        Me.Label14.Text = "Cantidad"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Century Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(14, 238)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(22, 16)
        Me.Label9.TabIndex = 941
        Me.Label9.Text = "LN"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Century Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Black
        Me.Label13.Location = New System.Drawing.Point(201, 238)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(145, 16)
        Me.Label13.TabIndex = 942
        Me.Label13.Text = "Descripción/Contenido"
        '
        'Importe
        '
        Me.Importe.BackColor = System.Drawing.Color.White
        Me.Importe.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Importe.Enabled = False
        Me.Importe.Font = New System.Drawing.Font("Century Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Importe.ForeColor = System.Drawing.Color.Navy
        Me.Importe.Location = New System.Drawing.Point(790, 258)
        Me.Importe.Name = "Importe"
        Me.Importe.Size = New System.Drawing.Size(83, 21)
        Me.Importe.TabIndex = 33
        Me.Importe.Tag = "Total"
        Me.Importe.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Precio
        '
        Me.Precio.BackColor = System.Drawing.Color.White
        Me.Precio.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Precio.Font = New System.Drawing.Font("Century Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Precio.ForeColor = System.Drawing.Color.Navy
        Me.Precio.Location = New System.Drawing.Point(699, 258)
        Me.Precio.Name = "Precio"
        Me.Precio.Size = New System.Drawing.Size(83, 21)
        Me.Precio.TabIndex = 32
        Me.Precio.Tag = "Precio"
        Me.Precio.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Udm
        '
        Me.Udm.BackColor = System.Drawing.Color.White
        Me.Udm.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Udm.Font = New System.Drawing.Font("Century Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Udm.ForeColor = System.Drawing.Color.Navy
        Me.Udm.Location = New System.Drawing.Point(545, 258)
        Me.Udm.Name = "Udm"
        Me.Udm.Size = New System.Drawing.Size(75, 21)
        Me.Udm.TabIndex = 30
        Me.Udm.Tag = "UDM"
        Me.Udm.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Cantidad
        '
        Me.Cantidad.BackColor = System.Drawing.Color.White
        Me.Cantidad.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Cantidad.Font = New System.Drawing.Font("Century Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cantidad.ForeColor = System.Drawing.Color.Navy
        Me.Cantidad.Location = New System.Drawing.Point(626, 258)
        Me.Cantidad.Name = "Cantidad"
        Me.Cantidad.Size = New System.Drawing.Size(65, 21)
        Me.Cantidad.TabIndex = 31
        Me.Cantidad.Tag = "Cantidad"
        Me.Cantidad.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Linea
        '
        Me.Linea.BackColor = System.Drawing.Color.White
        Me.Linea.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Linea.Enabled = False
        Me.Linea.Font = New System.Drawing.Font("Century Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Linea.ForeColor = System.Drawing.Color.Navy
        Me.Linea.Location = New System.Drawing.Point(13, 258)
        Me.Linea.Name = "Linea"
        Me.Linea.Size = New System.Drawing.Size(55, 21)
        Me.Linea.TabIndex = 27
        Me.Linea.Tag = "Linea"
        Me.Linea.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnImprimir
        '
        Me.btnImprimir.BackColor = System.Drawing.Color.SteelBlue
        Me.btnImprimir.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnImprimir.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnImprimir.Enabled = False
        Me.btnImprimir.FlatAppearance.BorderSize = 0
        Me.btnImprimir.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnImprimir.Font = New System.Drawing.Font("Century Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnImprimir.ForeColor = System.Drawing.Color.White
        Me.btnImprimir.Image = My.Resources.Resources.Print24
        Me.btnImprimir.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnImprimir.Location = New System.Drawing.Point(998, 81)
        Me.btnImprimir.Name = "btnImprimir"
        Me.btnImprimir.Size = New System.Drawing.Size(122, 30)
        Me.btnImprimir.TabIndex = 3
        Me.btnImprimir.Text = "&Imprimir       "
        Me.btnImprimir.UseVisualStyleBackColor = False
        '
        'btnHistorial
        '
        Me.btnHistorial.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(166, Byte), Integer), CType(CType(63, Byte), Integer))
        Me.btnHistorial.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnHistorial.FlatAppearance.BorderSize = 0
        Me.btnHistorial.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnHistorial.Font = New System.Drawing.Font("Century Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnHistorial.ForeColor = System.Drawing.Color.White
        Me.btnHistorial.Image = My.Resources.Resources.Historial24
        Me.btnHistorial.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnHistorial.Location = New System.Drawing.Point(920, 700)
        Me.btnHistorial.Name = "btnHistorial"
        Me.btnHistorial.Size = New System.Drawing.Size(170, 30)
        Me.btnHistorial.TabIndex = 47
        Me.btnHistorial.Text = "&Historial de SKUs"
        Me.btnHistorial.UseVisualStyleBackColor = False
        '
        'btnCancelar
        '
        Me.btnCancelar.BackColor = System.Drawing.Color.Firebrick
        Me.btnCancelar.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnCancelar.Enabled = False
        Me.btnCancelar.FlatAppearance.BorderSize = 0
        Me.btnCancelar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCancelar.Font = New System.Drawing.Font("Century Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancelar.ForeColor = System.Drawing.Color.White
        Me.btnCancelar.Image = My.Resources.Resources.Eliminar24
        Me.btnCancelar.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnCancelar.Location = New System.Drawing.Point(866, 81)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(122, 30)
        Me.btnCancelar.TabIndex = 2
        Me.btnCancelar.Text = "&Cancelar    "
        Me.btnCancelar.UseVisualStyleBackColor = False
        '
        'btnGrabar
        '
        Me.btnGrabar.BackColor = System.Drawing.Color.SteelBlue
        Me.btnGrabar.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnGrabar.Enabled = False
        Me.btnGrabar.FlatAppearance.BorderSize = 0
        Me.btnGrabar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnGrabar.Font = New System.Drawing.Font("Century Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGrabar.ForeColor = System.Drawing.Color.White
        Me.btnGrabar.Image = My.Resources.Resources.Guardar24
        Me.btnGrabar.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnGrabar.Location = New System.Drawing.Point(998, 41)
        Me.btnGrabar.Name = "btnGrabar"
        Me.btnGrabar.Size = New System.Drawing.Size(122, 30)
        Me.btnGrabar.TabIndex = 1
        Me.btnGrabar.Text = "&Grabar     "
        Me.btnGrabar.UseVisualStyleBackColor = False
        '
        'btnNuevo
        '
        Me.btnNuevo.BackColor = System.Drawing.Color.SteelBlue
        Me.btnNuevo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnNuevo.FlatAppearance.BorderSize = 0
        Me.btnNuevo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnNuevo.Font = New System.Drawing.Font("Century Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNuevo.ForeColor = System.Drawing.Color.White
        Me.btnNuevo.Image = My.Resources.Resources.New24
        Me.btnNuevo.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnNuevo.Location = New System.Drawing.Point(866, 41)
        Me.btnNuevo.Name = "btnNuevo"
        Me.btnNuevo.Size = New System.Drawing.Size(122, 30)
        Me.btnNuevo.TabIndex = 0
        Me.btnNuevo.Text = "&Nuevo SKU"
        Me.btnNuevo.UseVisualStyleBackColor = False
        '
        'TipoSKU
        '
        Me.TipoSKU.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.TipoSKU.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.TipoSKU.BackColor = System.Drawing.Color.White
        Me.TipoSKU.Font = New System.Drawing.Font("Century Gothic", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TipoSKU.ForeColor = System.Drawing.Color.Navy
        Me.TipoSKU.FormattingEnabled = True
        Me.TipoSKU.Items.AddRange(New Object() {"INSTALACIONES", "MAQUINADOS", "GENERAL"})
        Me.TipoSKU.Location = New System.Drawing.Point(622, 40)
        Me.TipoSKU.Name = "TipoSKU"
        Me.TipoSKU.Size = New System.Drawing.Size(105, 24)
        Me.TipoSKU.TabIndex = 13
        Me.TipoSKU.Tag = "Tipo de SKU"
        '
        'NoCotizacion
        '
        Me.NoCotizacion.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.NoCotizacion.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.NoCotizacion.BackColor = System.Drawing.Color.White
        Me.NoCotizacion.Font = New System.Drawing.Font("Century Gothic", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NoCotizacion.ForeColor = System.Drawing.Color.Navy
        Me.NoCotizacion.FormattingEnabled = True
        Me.NoCotizacion.Location = New System.Drawing.Point(404, 94)
        Me.NoCotizacion.Name = "NoCotizacion"
        Me.NoCotizacion.Size = New System.Drawing.Size(114, 21)
        Me.NoCotizacion.TabIndex = 11
        Me.NoCotizacion.Tag = "No. de Cotización"
        '
        'Cliente
        '
        Me.Cliente.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.Cliente.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Cliente.BackColor = System.Drawing.Color.White
        Me.Cliente.Font = New System.Drawing.Font("Century Gothic", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cliente.ForeColor = System.Drawing.Color.Navy
        Me.Cliente.FormattingEnabled = True
        Me.Cliente.Location = New System.Drawing.Point(97, 67)
        Me.Cliente.Name = "Cliente"
        Me.Cliente.Size = New System.Drawing.Size(290, 24)
        Me.Cliente.TabIndex = 6
        Me.Cliente.Tag = "Cliente"
        '
        'Fecha
        '
        Me.Fecha.CalendarFont = New System.Drawing.Font("Century Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Fecha.Font = New System.Drawing.Font("Century Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Fecha.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.Fecha.Location = New System.Drawing.Point(97, 40)
        Me.Fecha.Name = "Fecha"
        Me.Fecha.Size = New System.Drawing.Size(100, 21)
        Me.Fecha.TabIndex = 4
        Me.Fecha.Tag = "Fecha"
        Me.Fecha.Value = New Date(2019, 11, 13, 0, 0, 0, 0)
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Century Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.Black
        Me.Label18.Location = New System.Drawing.Point(9, 42)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(48, 17)
        Me.Label18.TabIndex = 935
        Me.Label18.Text = "Fecha:"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Century Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(9, 95)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(69, 17)
        Me.Label10.TabIndex = 930
        Me.Label10.Text = "Dirección:"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Century Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.Black
        Me.Label17.Location = New System.Drawing.Point(537, 42)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(79, 16)
        Me.Label17.TabIndex = 931
        Me.Label17.Text = "Tipo de SKU:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Century Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(404, 69)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(114, 17)
        Me.Label5.TabIndex = 934
        Me.Label5.Text = "No. de Cotización"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Century Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(9, 69)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(54, 17)
        Me.Label1.TabIndex = 933
        Me.Label1.Text = "Cliente:"
        '
        'Direccion
        '
        Me.Direccion.BackColor = System.Drawing.Color.White
        Me.Direccion.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Direccion.Font = New System.Drawing.Font("Century Gothic", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Direccion.ForeColor = System.Drawing.Color.Navy
        Me.Direccion.Location = New System.Drawing.Point(97, 94)
        Me.Direccion.Multiline = True
        Me.Direccion.Name = "Direccion"
        Me.Direccion.ReadOnly = True
        Me.Direccion.Size = New System.Drawing.Size(290, 48)
        Me.Direccion.TabIndex = 7
        Me.Direccion.Tag = "Dirección Cliente"
        '
        'DGVArticulos
        '
        Me.DGVArticulos.AllowUserToAddRows = False
        Me.DGVArticulos.AllowUserToDeleteRows = False
        Me.DGVArticulos.AllowUserToOrderColumns = True
        Me.DGVArticulos.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.DGVArticulos.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(207, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.DGVArticulos.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DGVArticulos.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleHorizontal
        Me.DGVArticulos.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(103, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(115, Byte), Integer))
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGVArticulos.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DGVArticulos.ColumnHeadersHeight = 30
        Me.DGVArticulos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DGVArticulos.DefaultCellStyle = DataGridViewCellStyle2
        Me.DGVArticulos.EnableHeadersVisualStyles = False
        Me.DGVArticulos.GridColor = System.Drawing.Color.Silver
        Me.DGVArticulos.Location = New System.Drawing.Point(9, 285)
        Me.DGVArticulos.Margin = New System.Windows.Forms.Padding(4)
        Me.DGVArticulos.Name = "DGVArticulos"
        Me.DGVArticulos.ReadOnly = True
        Me.DGVArticulos.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.FromArgb(CType(CType(207, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(217, Byte), Integer))
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGVArticulos.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.DGVArticulos.RowHeadersVisible = False
        Me.DGVArticulos.RowHeadersWidth = 51
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.FromArgb(CType(CType(207, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(217, Byte), Integer))
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(53, Byte), Integer), CType(CType(101, Byte), Integer), CType(CType(122, Byte), Integer))
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.ScrollBar
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.Color.White
        Me.DGVArticulos.RowsDefaultCellStyle = DataGridViewCellStyle4
        Me.DGVArticulos.Size = New System.Drawing.Size(864, 412)
        Me.DGVArticulos.TabIndex = 33
        '
        'NoOrdenC
        '
        Me.NoOrdenC.BackColor = System.Drawing.Color.White
        Me.NoOrdenC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NoOrdenC.Font = New System.Drawing.Font("Century Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NoOrdenC.ForeColor = System.Drawing.Color.Navy
        Me.NoOrdenC.Location = New System.Drawing.Point(404, 145)
        Me.NoOrdenC.Name = "NoOrdenC"
        Me.NoOrdenC.Size = New System.Drawing.Size(114, 21)
        Me.NoOrdenC.TabIndex = 12
        Me.NoOrdenC.Tag = "No. de Orden de Compra"
        Me.NoOrdenC.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Century Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(401, 120)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(119, 17)
        Me.Label2.TabIndex = 946
        Me.Label2.Text = "No. Orden Compra"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Century Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(537, 69)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(85, 16)
        Me.Label8.TabIndex = 932
        Me.Label8.Text = "Móneda SKU:"
        '
        'MonedaSKU
        '
        Me.MonedaSKU.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.MonedaSKU.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.MonedaSKU.BackColor = System.Drawing.Color.White
        Me.MonedaSKU.Enabled = False
        Me.MonedaSKU.Font = New System.Drawing.Font("Century Gothic", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MonedaSKU.ForeColor = System.Drawing.Color.Navy
        Me.MonedaSKU.FormattingEnabled = True
        Me.MonedaSKU.IntegralHeight = False
        Me.MonedaSKU.Items.AddRange(New Object() {"PESOS - MXN", "DOLAR - USD"})
        Me.MonedaSKU.Location = New System.Drawing.Point(622, 67)
        Me.MonedaSKU.Name = "MonedaSKU"
        Me.MonedaSKU.Size = New System.Drawing.Size(105, 24)
        Me.MonedaSKU.TabIndex = 16
        Me.MonedaSKU.Tag = "Móneda de SKU"
        '
        'NoSKU
        '
        Me.NoSKU.BackColor = System.Drawing.Color.White
        Me.NoSKU.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NoSKU.Font = New System.Drawing.Font("Century Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NoSKU.ForeColor = System.Drawing.Color.Navy
        Me.NoSKU.Location = New System.Drawing.Point(622, 94)
        Me.NoSKU.Name = "NoSKU"
        Me.NoSKU.ReadOnly = True
        Me.NoSKU.Size = New System.Drawing.Size(105, 21)
        Me.NoSKU.TabIndex = 17
        Me.NoSKU.Tag = "No. de SKU"
        Me.NoSKU.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Century Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Location = New System.Drawing.Point(537, 95)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(74, 16)
        Me.Label12.TabIndex = 946
        Me.Label12.Text = "No. de SKU:"
        '
        'Presupuesto
        '
        Me.Presupuesto.BackColor = System.Drawing.Color.White
        Me.Presupuesto.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Presupuesto.Font = New System.Drawing.Font("Century Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Presupuesto.ForeColor = System.Drawing.Color.Navy
        Me.Presupuesto.Location = New System.Drawing.Point(622, 145)
        Me.Presupuesto.Name = "Presupuesto"
        Me.Presupuesto.ReadOnly = True
        Me.Presupuesto.Size = New System.Drawing.Size(105, 21)
        Me.Presupuesto.TabIndex = 19
        Me.Presupuesto.Tag = "Presupuesto"
        Me.Presupuesto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Century Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.Black
        Me.Label24.Location = New System.Drawing.Point(537, 146)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(81, 16)
        Me.Label24.TabIndex = 946
        Me.Label24.Text = "Presupuesto:"
        '
        'Utilizado
        '
        Me.Utilizado.BackColor = System.Drawing.Color.White
        Me.Utilizado.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Utilizado.Font = New System.Drawing.Font("Century Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Utilizado.ForeColor = System.Drawing.Color.Navy
        Me.Utilizado.Location = New System.Drawing.Point(622, 170)
        Me.Utilizado.Name = "Utilizado"
        Me.Utilizado.ReadOnly = True
        Me.Utilizado.Size = New System.Drawing.Size(105, 21)
        Me.Utilizado.TabIndex = 21
        Me.Utilizado.Tag = "Utilizado"
        Me.Utilizado.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Century Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.Color.Black
        Me.Label25.Location = New System.Drawing.Point(537, 171)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(61, 16)
        Me.Label25.TabIndex = 946
        Me.Label25.Text = "Utilizado:"
        '
        'Disponible
        '
        Me.Disponible.BackColor = System.Drawing.Color.White
        Me.Disponible.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Disponible.Font = New System.Drawing.Font("Century Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Disponible.ForeColor = System.Drawing.Color.Navy
        Me.Disponible.Location = New System.Drawing.Point(622, 195)
        Me.Disponible.Name = "Disponible"
        Me.Disponible.ReadOnly = True
        Me.Disponible.Size = New System.Drawing.Size(105, 21)
        Me.Disponible.TabIndex = 22
        Me.Disponible.Tag = "Disponible"
        Me.Disponible.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Century Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.Black
        Me.Label26.Location = New System.Drawing.Point(537, 197)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(72, 16)
        Me.Label26.TabIndex = 946
        Me.Label26.Text = "Disponible:"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Century Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.Color.Black
        Me.Label27.Location = New System.Drawing.Point(9, 196)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(65, 17)
        Me.Label27.TabIndex = 957
        Me.Label27.Text = "Proyecto:"
        '
        'Proyecto
        '
        Me.Proyecto.BackColor = System.Drawing.Color.White
        Me.Proyecto.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Proyecto.Font = New System.Drawing.Font("Century Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Proyecto.ForeColor = System.Drawing.Color.Navy
        Me.Proyecto.Location = New System.Drawing.Point(97, 195)
        Me.Proyecto.Name = "Proyecto"
        Me.Proyecto.Size = New System.Drawing.Size(421, 21)
        Me.Proyecto.TabIndex = 10
        Me.Proyecto.Tag = "Proyecto"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Century Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.Color.Black
        Me.Label28.Location = New System.Drawing.Point(9, 146)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(86, 17)
        Me.Label28.TabIndex = 958
        Me.Label28.Text = "Responsable:"
        '
        'Responsable
        '
        Me.Responsable.BackColor = System.Drawing.Color.White
        Me.Responsable.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Responsable.Font = New System.Drawing.Font("Century Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Responsable.ForeColor = System.Drawing.Color.Navy
        Me.Responsable.Location = New System.Drawing.Point(97, 145)
        Me.Responsable.Name = "Responsable"
        Me.Responsable.Size = New System.Drawing.Size(290, 21)
        Me.Responsable.TabIndex = 8
        Me.Responsable.Tag = "Responsable"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Century Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.Color.Black
        Me.Label29.Location = New System.Drawing.Point(866, 147)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(72, 16)
        Me.Label29.TabIndex = 932
        Me.Label29.Text = "Estatus SKU:"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Century Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.Color.Black
        Me.Label30.Location = New System.Drawing.Point(866, 197)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(48, 16)
        Me.Label30.TabIndex = 935
        Me.Label30.Text = "Fecha:"
        '
        'FechaFac
        '
        Me.FechaFac.BackColor = System.Drawing.Color.White
        Me.FechaFac.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FechaFac.Font = New System.Drawing.Font("Century Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FechaFac.ForeColor = System.Drawing.Color.Navy
        Me.FechaFac.Location = New System.Drawing.Point(951, 196)
        Me.FechaFac.Name = "FechaFac"
        Me.FechaFac.ReadOnly = True
        Me.FechaFac.Size = New System.Drawing.Size(95, 21)
        Me.FechaFac.TabIndex = 25
        Me.FechaFac.Tag = "Fecha Factura"
        Me.FechaFac.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Century Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.Color.Black
        Me.Label31.Location = New System.Drawing.Point(866, 170)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(78, 16)
        Me.Label31.TabIndex = 935
        Me.Label31.Text = "No. Factura:"
        '
        'NoFactura
        '
        Me.NoFactura.BackColor = System.Drawing.Color.White
        Me.NoFactura.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NoFactura.Font = New System.Drawing.Font("Century Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NoFactura.ForeColor = System.Drawing.Color.Navy
        Me.NoFactura.Location = New System.Drawing.Point(951, 171)
        Me.NoFactura.Name = "NoFactura"
        Me.NoFactura.ReadOnly = True
        Me.NoFactura.Size = New System.Drawing.Size(95, 21)
        Me.NoFactura.TabIndex = 24
        Me.NoFactura.Tag = "No. de Factura"
        Me.NoFactura.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Codigo
        '
        Me.Codigo.BackColor = System.Drawing.Color.White
        Me.Codigo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Codigo.Font = New System.Drawing.Font("Century Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Codigo.ForeColor = System.Drawing.Color.Navy
        Me.Codigo.Location = New System.Drawing.Point(76, 258)
        Me.Codigo.Name = "Codigo"
        Me.Codigo.Size = New System.Drawing.Size(115, 21)
        Me.Codigo.TabIndex = 28
        Me.Codigo.Tag = "Código"
        Me.Codigo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Descripcion
        '
        Me.Descripcion.BackColor = System.Drawing.Color.White
        Me.Descripcion.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Descripcion.Font = New System.Drawing.Font("Century Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Descripcion.ForeColor = System.Drawing.Color.Navy
        Me.Descripcion.Location = New System.Drawing.Point(197, 258)
        Me.Descripcion.Name = "Descripcion"
        Me.Descripcion.Size = New System.Drawing.Size(342, 21)
        Me.Descripcion.TabIndex = 29
        Me.Descripcion.Tag = "Descripción"
        '
        'btnCerrarSKU
        '
        Me.btnCerrarSKU.BackColor = System.Drawing.Color.Firebrick
        Me.btnCerrarSKU.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCerrarSKU.ForeColor = System.Drawing.Color.White
        Me.btnCerrarSKU.Location = New System.Drawing.Point(1050, 144)
        Me.btnCerrarSKU.Name = "btnCerrarSKU"
        Me.btnCerrarSKU.Size = New System.Drawing.Size(70, 41)
        Me.btnCerrarSKU.TabIndex = 26
        Me.btnCerrarSKU.Text = "Cerrar SKU"
        Me.btnCerrarSKU.UseVisualStyleBackColor = False
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Century Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.Color.Black
        Me.Label32.Location = New System.Drawing.Point(537, 120)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(76, 16)
        Me.Label32.TabIndex = 946
        Me.Label32.Text = "Aplicación:"
        '
        'Aplicacion
        '
        Me.Aplicacion.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.Aplicacion.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Aplicacion.BackColor = System.Drawing.Color.White
        Me.Aplicacion.Font = New System.Drawing.Font("Century Gothic", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Aplicacion.ForeColor = System.Drawing.Color.Navy
        Me.Aplicacion.FormattingEnabled = True
        Me.Aplicacion.IntegralHeight = False
        Me.Aplicacion.Items.AddRange(New Object() {"MEXICO", "USA"})
        Me.Aplicacion.Location = New System.Drawing.Point(622, 118)
        Me.Aplicacion.Name = "Aplicacion"
        Me.Aplicacion.Size = New System.Drawing.Size(105, 24)
        Me.Aplicacion.TabIndex = 18
        Me.Aplicacion.Tag = "Aplicación"
        '
        'btnMail
        '
        Me.btnMail.BackColor = System.Drawing.Color.SteelBlue
        Me.btnMail.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnMail.FlatAppearance.BorderSize = 0
        Me.btnMail.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMail.Font = New System.Drawing.Font("Century Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMail.ForeColor = System.Drawing.Color.White
        Me.btnMail.Image = My.Resources.Resources.SendUp24
        Me.btnMail.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnMail.Location = New System.Drawing.Point(920, 601)
        Me.btnMail.Name = "btnMail"
        Me.btnMail.Size = New System.Drawing.Size(170, 30)
        Me.btnMail.TabIndex = 46
        Me.btnMail.Text = "Enviar SKU via &Email"
        Me.btnMail.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnMail.UseVisualStyleBackColor = False
        '
        'Consecutivo
        '
        Me.Consecutivo.BackColor = System.Drawing.Color.AliceBlue
        Me.Consecutivo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Consecutivo.Enabled = False
        Me.Consecutivo.ForeColor = System.Drawing.SystemColors.Control
        Me.Consecutivo.Location = New System.Drawing.Point(604, 708)
        Me.Consecutivo.Name = "Consecutivo"
        Me.Consecutivo.Size = New System.Drawing.Size(73, 20)
        Me.Consecutivo.TabIndex = 50
        Me.Consecutivo.TabStop = False
        Me.Consecutivo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Consecutivo.Visible = False
        '
        'PrcIns
        '
        Me.PrcIns.BackColor = System.Drawing.Color.White
        Me.PrcIns.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PrcIns.Enabled = False
        Me.PrcIns.Font = New System.Drawing.Font("Century Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PrcIns.ForeColor = System.Drawing.Color.Navy
        Me.PrcIns.Location = New System.Drawing.Point(732, 67)
        Me.PrcIns.Name = "PrcIns"
        Me.PrcIns.Size = New System.Drawing.Size(52, 21)
        Me.PrcIns.TabIndex = 14
        Me.PrcIns.Tag = "Precio"
        Me.PrcIns.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'PrcMaq
        '
        Me.PrcMaq.BackColor = System.Drawing.Color.White
        Me.PrcMaq.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PrcMaq.Enabled = False
        Me.PrcMaq.Font = New System.Drawing.Font("Century Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PrcMaq.ForeColor = System.Drawing.Color.Navy
        Me.PrcMaq.Location = New System.Drawing.Point(789, 67)
        Me.PrcMaq.Name = "PrcMaq"
        Me.PrcMaq.Size = New System.Drawing.Size(52, 21)
        Me.PrcMaq.TabIndex = 15
        Me.PrcMaq.Tag = "Total"
        Me.PrcMaq.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Century Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.Black
        Me.Label23.Location = New System.Drawing.Point(733, 44)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(49, 16)
        Me.Label23.TabIndex = 937
        Me.Label23.Text = "% INST."
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Century Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.ForeColor = System.Drawing.Color.Black
        Me.Label33.Location = New System.Drawing.Point(788, 44)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(54, 16)
        Me.Label33.TabIndex = 936
        Me.Label33.Text = "% MAQ."
        '
        'Requisitor
        '
        Me.Requisitor.BackColor = System.Drawing.Color.White
        Me.Requisitor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Requisitor.Font = New System.Drawing.Font("Century Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Requisitor.ForeColor = System.Drawing.Color.Navy
        Me.Requisitor.Location = New System.Drawing.Point(97, 170)
        Me.Requisitor.Name = "Requisitor"
        Me.Requisitor.Size = New System.Drawing.Size(290, 21)
        Me.Requisitor.TabIndex = 9
        Me.Requisitor.Tag = "Responsable"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Century Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.ForeColor = System.Drawing.Color.Black
        Me.Label34.Location = New System.Drawing.Point(9, 171)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(69, 17)
        Me.Label34.TabIndex = 958
        Me.Label34.Text = "Requisitor:"
        '
        'EstatusSKU
        '
        Me.EstatusSKU.BackColor = System.Drawing.Color.White
        Me.EstatusSKU.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.EstatusSKU.Font = New System.Drawing.Font("Century Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EstatusSKU.ForeColor = System.Drawing.Color.Navy
        Me.EstatusSKU.Location = New System.Drawing.Point(951, 146)
        Me.EstatusSKU.Name = "EstatusSKU"
        Me.EstatusSKU.ReadOnly = True
        Me.EstatusSKU.Size = New System.Drawing.Size(95, 21)
        Me.EstatusSKU.TabIndex = 25
        Me.EstatusSKU.Tag = "Fecha Factura"
        Me.EstatusSKU.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'FrmSKUs
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(1130, 740)
        Me.Controls.Add(Me.btnMail)
        Me.Controls.Add(Me.btnCerrarSKU)
        Me.Controls.Add(Me.btnAutPresupuesto)
        Me.Controls.Add(Me.Label27)
        Me.Controls.Add(Me.Proyecto)
        Me.Controls.Add(Me.Label34)
        Me.Controls.Add(Me.Label28)
        Me.Controls.Add(Me.Requisitor)
        Me.Controls.Add(Me.Responsable)
        Me.Controls.Add(Me.Label37)
        Me.Controls.Add(Me.CboBusSKU)
        Me.Controls.Add(Me.BtnIva8)
        Me.Controls.Add(Me.FechaEnt)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Consecutivo)
        Me.Controls.Add(Me.Id)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.MonedaOC)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.Notas)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.PrcIva)
        Me.Controls.Add(Me.btnIva16)
        Me.Controls.Add(Me.btnIva0)
        Me.Controls.Add(Me.btnSubTotal)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.Label26)
        Me.Controls.Add(Me.Label25)
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.Label32)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Total)
        Me.Controls.Add(Me.Iva)
        Me.Controls.Add(Me.NoFactura)
        Me.Controls.Add(Me.EstatusSKU)
        Me.Controls.Add(Me.FechaFac)
        Me.Controls.Add(Me.Disponible)
        Me.Controls.Add(Me.Utilizado)
        Me.Controls.Add(Me.Presupuesto)
        Me.Controls.Add(Me.NoSKU)
        Me.Controls.Add(Me.NoOrdenC)
        Me.Controls.Add(Me.SubTotal)
        Me.Controls.Add(Me.btnDelReg)
        Me.Controls.Add(Me.btnAddReg)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label33)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.PrcMaq)
        Me.Controls.Add(Me.PrcIns)
        Me.Controls.Add(Me.Importe)
        Me.Controls.Add(Me.Precio)
        Me.Controls.Add(Me.Udm)
        Me.Controls.Add(Me.Cantidad)
        Me.Controls.Add(Me.Descripcion)
        Me.Controls.Add(Me.Codigo)
        Me.Controls.Add(Me.Linea)
        Me.Controls.Add(Me.Aplicacion)
        Me.Controls.Add(Me.MonedaSKU)
        Me.Controls.Add(Me.btnImprimir)
        Me.Controls.Add(Me.btnHistorial)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.btnGrabar)
        Me.Controls.Add(Me.btnNuevo)
        Me.Controls.Add(Me.TipoSKU)
        Me.Controls.Add(Me.NoCotizacion)
        Me.Controls.Add(Me.Label31)
        Me.Controls.Add(Me.Cliente)
        Me.Controls.Add(Me.Label30)
        Me.Controls.Add(Me.Fecha)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.Label29)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Direccion)
        Me.Controls.Add(Me.DGVArticulos)
        Me.Controls.Add(Me.PanelBarraTitulo)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmSKUs"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Gestión de SKUs"
        Me.PanelBarraTitulo.ResumeLayout(False)
        Me.PanelBarraTitulo.PerformLayout()
        CType(Me.btnMinimizar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnCerrar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BindingSource1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DGVArticulos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub


    Friend WithEvents PanelBarraTitulo As Panel
    Friend WithEvents btnMinimizar As PictureBox
    Friend WithEvents Capturo As TextBox
    Friend WithEvents lblEmpresa As Label
    Friend WithEvents btnCerrar As PictureBox
    Friend WithEvents NoReg As TextBox
    Friend WithEvents BindingSource1 As BindingSource
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents Label37 As Label
    Friend WithEvents CboBusSKU As ComboBox
    Friend WithEvents BtnIva8 As Button
    Friend WithEvents FechaEnt As DateTimePicker
    Friend WithEvents Label7 As Label
    Friend WithEvents Id As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents MonedaOC As ComboBox
    Friend WithEvents Label22 As Label
    Friend WithEvents Notas As TextBox
    Friend WithEvents Label21 As Label
    Friend WithEvents PrcIva As TextBox
    Friend WithEvents btnIva16 As Button
    Friend WithEvents btnIva0 As Button
    Friend WithEvents btnSubTotal As Button
    Friend WithEvents Label20 As Label
    Friend WithEvents Label19 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Total As TextBox
    Friend WithEvents Iva As TextBox
    Friend WithEvents SubTotal As TextBox
    Friend WithEvents btnDelReg As Button
    Friend WithEvents btnAddReg As Button
    Friend WithEvents Label11 As Label
    Friend WithEvents Label16 As Label
    Friend WithEvents Label15 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Label14 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents Label13 As Label
    Friend WithEvents Importe As TextBox
    Friend WithEvents Precio As TextBox
    Friend WithEvents Udm As TextBox
    Friend WithEvents Cantidad As TextBox
    Friend WithEvents Linea As TextBox
    Friend WithEvents btnImprimir As Button
    Friend WithEvents btnHistorial As Button
    Friend WithEvents btnCancelar As Button
    Friend WithEvents btnGrabar As Button
    Friend WithEvents btnNuevo As Button
    Friend WithEvents TipoSKU As ComboBox
    Friend WithEvents NoCotizacion As ComboBox
    Friend WithEvents Cliente As ComboBox
    Friend WithEvents Fecha As DateTimePicker
    Friend WithEvents Label18 As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents Label17 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents Direccion As TextBox
End Class
