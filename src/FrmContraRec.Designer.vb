<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FrmContraRec
    Inherits System.Windows.Forms.Form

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

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmContraRec))
        Me.PanelBarraTitulo = New System.Windows.Forms.Panel()
        Me.btnMinimizar = New System.Windows.Forms.PictureBox()
        Me.Capturo = New System.Windows.Forms.TextBox()
        Me.lblEmpresa = New System.Windows.Forms.Label()
        Me.btnCerrar = New System.Windows.Forms.PictureBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.CboBusCR = New System.Windows.Forms.ComboBox()
        Me.DGVFacturas = New System.Windows.Forms.DataGridView()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Estatus = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Linea = New System.Windows.Forms.TextBox()
        Me.NoFactura = New System.Windows.Forms.ComboBox()
        Me.IdReg = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Notas = New System.Windows.Forms.TextBox()
        Me.TotalDoc = New System.Windows.Forms.TextBox()
        Me.NumFacts = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Elaboro = New System.Windows.Forms.TextBox()
        Me.NoDoc = New System.Windows.Forms.TextBox()
        Me.Proveedor = New System.Windows.Forms.ComboBox()
        Me.Tipo = New System.Windows.Forms.ComboBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Fecha = New System.Windows.Forms.DateTimePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Facturas = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.SKUs = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.FechaProg = New System.Windows.Forms.DateTimePicker()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.TotalMaq = New System.Windows.Forms.TextBox()
        Me.TotalIns = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Moneda = New System.Windows.Forms.ComboBox()
        Me.Semana = New System.Windows.Forms.TextBox()
        Me.btnRecalc = New System.Windows.Forms.Button()
        Me.btnDelReg = New System.Windows.Forms.Button()
        Me.btnAddReg = New System.Windows.Forms.Button()
        Me.btnHistorial = New System.Windows.Forms.Button()
        Me.btnMail = New System.Windows.Forms.Button()
        Me.btnImprimir = New System.Windows.Forms.Button()
        Me.btnEliminar = New System.Windows.Forms.Button()
        Me.btnGrabar = New System.Windows.Forms.Button()
        Me.btnNuevo = New System.Windows.Forms.Button()
        Me.BindingSource1 = New System.Windows.Forms.BindingSource(Me.components)
        Me.LblCredito = New System.Windows.Forms.Label()
        Me.PanelBarraTitulo.SuspendLayout()
        CType(Me.btnMinimizar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnCerrar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DGVFacturas, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BindingSource1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PanelBarraTitulo
        '
        Me.PanelBarraTitulo.BackColor = System.Drawing.Color.FromArgb(CType(CType(103, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(1, Byte), Integer))
        Me.PanelBarraTitulo.Controls.Add(Me.btnMinimizar)
        Me.PanelBarraTitulo.Controls.Add(Me.Capturo)
        Me.PanelBarraTitulo.Controls.Add(Me.lblEmpresa)
        Me.PanelBarraTitulo.Controls.Add(Me.btnCerrar)
        Me.PanelBarraTitulo.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelBarraTitulo.Location = New System.Drawing.Point(0, 0)
        Me.PanelBarraTitulo.Name = "PanelBarraTitulo"
        Me.PanelBarraTitulo.Size = New System.Drawing.Size(1114, 30)
        Me.PanelBarraTitulo.TabIndex = 12
        '
        'btnMinimizar
        '
        Me.btnMinimizar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnMinimizar.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnMinimizar.Image = My.Resources.Resources.Icono_Minimizar
        Me.btnMinimizar.Location = New System.Drawing.Point(1059, 2)
        Me.btnMinimizar.Name = "btnMinimizar"
        Me.btnMinimizar.Size = New System.Drawing.Size(25, 25)
        Me.btnMinimizar.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.btnMinimizar.TabIndex = 905
        Me.btnMinimizar.TabStop = False
        '
        'Capturo
        '
        Me.Capturo.BackColor = System.Drawing.Color.FromArgb(CType(CType(103, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(1, Byte), Integer))
        Me.Capturo.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Capturo.Font = New System.Drawing.Font("Century Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Capturo.ForeColor = System.Drawing.Color.White
        Me.Capturo.Location = New System.Drawing.Point(853, 8)
        Me.Capturo.Name = "Capturo"
        Me.Capturo.ReadOnly = True
        Me.Capturo.Size = New System.Drawing.Size(193, 14)
        Me.Capturo.TabIndex = 5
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
        Me.lblEmpresa.Size = New System.Drawing.Size(130, 19)
        Me.lblEmpresa.TabIndex = 4
        Me.lblEmpresa.Text = "Contra - Recibo"
        Me.lblEmpresa.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'btnCerrar
        '
        Me.btnCerrar.AccessibleDescription = ""
        Me.btnCerrar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCerrar.Image = My.Resources.Resources.Icono_cerrar_FN
        Me.btnCerrar.Location = New System.Drawing.Point(1088, 2)
        Me.btnCerrar.Name = "btnCerrar"
        Me.btnCerrar.Size = New System.Drawing.Size(25, 25)
        Me.btnCerrar.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.btnCerrar.TabIndex = 0
        Me.btnCerrar.TabStop = False
        Me.btnCerrar.Tag = ""
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("Century Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.Location = New System.Drawing.Point(54, 642)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(168, 16)
        Me.Label37.TabIndex = 939
        Me.Label37.Text = "BUSQUEDA POR No. DE C. R.:"
        '
        'CboBusCR
        '
        Me.CboBusCR.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.CboBusCR.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CboBusCR.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.CboBusCR.Font = New System.Drawing.Font("Century Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CboBusCR.ForeColor = System.Drawing.Color.Black
        Me.CboBusCR.Location = New System.Drawing.Point(228, 639)
        Me.CboBusCR.Name = "CboBusCR"
        Me.CboBusCR.Size = New System.Drawing.Size(243, 24)
        Me.CboBusCR.TabIndex = 27
        Me.CboBusCR.Tag = "Planta"
        '
        'DGVFacturas
        '
        Me.DGVFacturas.AllowUserToAddRows = False
        Me.DGVFacturas.AllowUserToDeleteRows = False
        Me.DGVFacturas.AllowUserToOrderColumns = True
        Me.DGVFacturas.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.DGVFacturas.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(207, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.DGVFacturas.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DGVFacturas.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleHorizontal
        Me.DGVFacturas.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(103, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(115, Byte), Integer))
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Century Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGVFacturas.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DGVFacturas.ColumnHeadersHeight = 30
        Me.DGVFacturas.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DGVFacturas.DefaultCellStyle = DataGridViewCellStyle2
        Me.DGVFacturas.EnableHeadersVisualStyles = False
        Me.DGVFacturas.GridColor = System.Drawing.Color.Silver
        Me.DGVFacturas.Location = New System.Drawing.Point(57, 206)
        Me.DGVFacturas.Margin = New System.Windows.Forms.Padding(4)
        Me.DGVFacturas.Name = "DGVFacturas"
        Me.DGVFacturas.ReadOnly = True
        Me.DGVFacturas.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.FromArgb(CType(CType(207, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(217, Byte), Integer))
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGVFacturas.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.DGVFacturas.RowHeadersVisible = False
        Me.DGVFacturas.RowHeadersWidth = 51
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.FromArgb(CType(CType(207, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(217, Byte), Integer))
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Century Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(53, Byte), Integer), CType(CType(101, Byte), Integer), CType(CType(122, Byte), Integer))
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.ScrollBar
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.Color.White
        Me.DGVFacturas.RowsDefaultCellStyle = DataGridViewCellStyle4
        Me.DGVFacturas.Size = New System.Drawing.Size(1001, 356)
        Me.DGVFacturas.TabIndex = 19
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Century Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.Black
        Me.Label26.Location = New System.Drawing.Point(713, 40)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(96, 17)
        Me.Label26.TabIndex = 935
        Me.Label26.Text = "Estatus de C. R."
        '
        'Estatus
        '
        Me.Estatus.BackColor = System.Drawing.Color.White
        Me.Estatus.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Estatus.Font = New System.Drawing.Font("Century Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Estatus.ForeColor = System.Drawing.Color.Black
        Me.Estatus.Location = New System.Drawing.Point(704, 64)
        Me.Estatus.Name = "Estatus"
        Me.Estatus.ReadOnly = True
        Me.Estatus.Size = New System.Drawing.Size(122, 21)
        Me.Estatus.TabIndex = 12
        Me.Estatus.Tag = "Estatus CR"
        Me.Estatus.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Century Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(121, 152)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(85, 16)
        Me.Label11.TabIndex = 934
        Me.Label11.Text = "No. FACTURA"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Century Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(58, 152)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(22, 16)
        Me.Label9.TabIndex = 932
        Me.Label9.Text = "LN"
        '
        'Linea
        '
        Me.Linea.BackColor = System.Drawing.Color.White
        Me.Linea.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Linea.Font = New System.Drawing.Font("Century Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Linea.ForeColor = System.Drawing.Color.Black
        Me.Linea.Location = New System.Drawing.Point(57, 172)
        Me.Linea.Name = "Linea"
        Me.Linea.ReadOnly = True
        Me.Linea.Size = New System.Drawing.Size(55, 21)
        Me.Linea.TabIndex = 13
        Me.Linea.Tag = "Linea"
        Me.Linea.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NoFactura
        '
        Me.NoFactura.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.NoFactura.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.NoFactura.BackColor = System.Drawing.Color.White
        Me.NoFactura.Enabled = False
        Me.NoFactura.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.NoFactura.Font = New System.Drawing.Font("Century Gothic", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NoFactura.ForeColor = System.Drawing.Color.Black
        Me.NoFactura.Location = New System.Drawing.Point(117, 172)
        Me.NoFactura.Name = "NoFactura"
        Me.NoFactura.Size = New System.Drawing.Size(136, 24)
        Me.NoFactura.TabIndex = 14
        Me.NoFactura.Tag = "No. de Factura"
        '
        'IdReg
        '
        Me.IdReg.BackColor = System.Drawing.Color.AliceBlue
        Me.IdReg.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.IdReg.Enabled = False
        Me.IdReg.ForeColor = System.Drawing.SystemColors.Control
        Me.IdReg.Location = New System.Drawing.Point(398, 571)
        Me.IdReg.Name = "IdReg"
        Me.IdReg.Size = New System.Drawing.Size(73, 13)
        Me.IdReg.TabIndex = 915
        Me.IdReg.TabStop = False
        Me.IdReg.Visible = False
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Century Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.Black
        Me.Label22.Location = New System.Drawing.Point(57, 567)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(98, 17)
        Me.Label22.TabIndex = 926
        Me.Label22.Text = "Observaciones"
        '
        'Notas
        '
        Me.Notas.BackColor = System.Drawing.Color.White
        Me.Notas.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Notas.Font = New System.Drawing.Font("Century Gothic", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Notas.ForeColor = System.Drawing.Color.Black
        Me.Notas.Location = New System.Drawing.Point(57, 587)
        Me.Notas.Multiline = True
        Me.Notas.Name = "Notas"
        Me.Notas.Size = New System.Drawing.Size(414, 46)
        Me.Notas.TabIndex = 20
        Me.Notas.Tag = "Notas"
        '
        'TotalDoc
        '
        Me.TotalDoc.BackColor = System.Drawing.Color.White
        Me.TotalDoc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TotalDoc.Font = New System.Drawing.Font("Century Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TotalDoc.ForeColor = System.Drawing.Color.Black
        Me.TotalDoc.Location = New System.Drawing.Point(941, 569)
        Me.TotalDoc.Name = "TotalDoc"
        Me.TotalDoc.ReadOnly = True
        Me.TotalDoc.Size = New System.Drawing.Size(87, 21)
        Me.TotalDoc.TabIndex = 22
        Me.TotalDoc.Tag = "Total CR"
        Me.TotalDoc.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'NumFacts
        '
        Me.NumFacts.BackColor = System.Drawing.Color.White
        Me.NumFacts.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NumFacts.Font = New System.Drawing.Font("Century Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NumFacts.ForeColor = System.Drawing.Color.Black
        Me.NumFacts.Location = New System.Drawing.Point(767, 569)
        Me.NumFacts.Name = "NumFacts"
        Me.NumFacts.ReadOnly = True
        Me.NumFacts.Size = New System.Drawing.Size(75, 21)
        Me.NumFacts.TabIndex = 21
        Me.NumFacts.Tag = "Numero de Facturas"
        Me.NumFacts.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Century Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(871, 570)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(68, 17)
        Me.Label6.TabIndex = 921
        Me.Label6.Text = "Total C. R.:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Century Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(660, 570)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(104, 17)
        Me.Label5.TabIndex = 922
        Me.Label5.Text = "No. de Facturas:"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Century Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Location = New System.Drawing.Point(57, 65)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(63, 17)
        Me.Label12.TabIndex = 924
        Me.Label12.Text = "Tipo C. R.:"
        '
        'Elaboro
        '
        Me.Elaboro.BackColor = System.Drawing.Color.White
        Me.Elaboro.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Elaboro.Font = New System.Drawing.Font("Century Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Elaboro.ForeColor = System.Drawing.Color.Black
        Me.Elaboro.Location = New System.Drawing.Point(477, 92)
        Me.Elaboro.Name = "Elaboro"
        Me.Elaboro.Size = New System.Drawing.Size(187, 21)
        Me.Elaboro.TabIndex = 10
        Me.Elaboro.Tag = "Elaboro"
        '
        'NoDoc
        '
        Me.NoDoc.BackColor = System.Drawing.Color.White
        Me.NoDoc.Font = New System.Drawing.Font("Century Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NoDoc.ForeColor = System.Drawing.Color.Black
        Me.NoDoc.Location = New System.Drawing.Point(132, 39)
        Me.NoDoc.Name = "NoDoc"
        Me.NoDoc.ReadOnly = True
        Me.NoDoc.Size = New System.Drawing.Size(115, 21)
        Me.NoDoc.TabIndex = 5
        Me.NoDoc.Tag = "No. CR"
        Me.NoDoc.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Proveedor
        '
        Me.Proveedor.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.Proveedor.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Proveedor.BackColor = System.Drawing.Color.White
        Me.Proveedor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Proveedor.Font = New System.Drawing.Font("Century Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Proveedor.ForeColor = System.Drawing.Color.Black
        Me.Proveedor.Location = New System.Drawing.Point(132, 92)
        Me.Proveedor.Name = "Proveedor"
        Me.Proveedor.Size = New System.Drawing.Size(250, 24)
        Me.Proveedor.TabIndex = 7
        Me.Proveedor.Tag = "Proveedor"
        '
        'Tipo
        '
        Me.Tipo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.Tipo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Tipo.BackColor = System.Drawing.Color.White
        Me.Tipo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Tipo.Font = New System.Drawing.Font("Century Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Tipo.ForeColor = System.Drawing.Color.Black
        Me.Tipo.Items.AddRange(New Object() {"INSTALACIONES", "MAQUINADOS", "GENERAL"})
        Me.Tipo.Location = New System.Drawing.Point(132, 64)
        Me.Tipo.Name = "Tipo"
        Me.Tipo.Size = New System.Drawing.Size(115, 24)
        Me.Tipo.TabIndex = 6
        Me.Tipo.Tag = "Tipo CR"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Century Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.Black
        Me.Label19.Location = New System.Drawing.Point(394, 94)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(56, 17)
        Me.Label19.TabIndex = 917
        Me.Label19.Text = "Elaboró:"
        '
        'Fecha
        '
        Me.Fecha.CalendarFont = New System.Drawing.Font("Century Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Fecha.CalendarForeColor = System.Drawing.Color.Navy
        Me.Fecha.CalendarTitleForeColor = System.Drawing.Color.Navy
        Me.Fecha.CalendarTrailingForeColor = System.Drawing.Color.Navy
        Me.Fecha.Font = New System.Drawing.Font("Century Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Fecha.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.Fecha.Location = New System.Drawing.Point(477, 39)
        Me.Fecha.Name = "Fecha"
        Me.Fecha.Size = New System.Drawing.Size(100, 21)
        Me.Fecha.TabIndex = 8
        Me.Fecha.Tag = "Fecha"
        Me.Fecha.Value = New Date(2019, 11, 13, 0, 0, 0, 0)
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Century Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(57, 95)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(74, 17)
        Me.Label2.TabIndex = 918
        Me.Label2.Text = "Proveedor:"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Century Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.Black
        Me.Label18.Location = New System.Drawing.Point(394, 40)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(48, 17)
        Me.Label18.TabIndex = 920
        Me.Label18.Text = "Fecha:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Century Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(57, 40)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(59, 17)
        Me.Label1.TabIndex = 919
        Me.Label1.Text = "No. C. R.:"
        '
        'Facturas
        '
        Me.Facturas.BackColor = System.Drawing.Color.White
        Me.Facturas.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Facturas.Font = New System.Drawing.Font("Century Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Facturas.ForeColor = System.Drawing.Color.Black
        Me.Facturas.Location = New System.Drawing.Point(390, 172)
        Me.Facturas.Name = "Facturas"
        Me.Facturas.ReadOnly = True
        Me.Facturas.Size = New System.Drawing.Size(331, 21)
        Me.Facturas.TabIndex = 17
        Me.Facturas.Tag = "Facturas"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Century Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(391, 152)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(68, 16)
        Me.Label4.TabIndex = 932
        Me.Label4.Text = "FACTURAS"
        '
        'SKUs
        '
        Me.SKUs.BackColor = System.Drawing.Color.White
        Me.SKUs.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SKUs.Font = New System.Drawing.Font("Century Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SKUs.ForeColor = System.Drawing.Color.Black
        Me.SKUs.Location = New System.Drawing.Point(727, 172)
        Me.SKUs.Name = "SKUs"
        Me.SKUs.ReadOnly = True
        Me.SKUs.Size = New System.Drawing.Size(331, 21)
        Me.SKUs.TabIndex = 18
        Me.SKUs.Tag = "SKUs"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Century Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(728, 152)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(34, 16)
        Me.Label7.TabIndex = 932
        Me.Label7.Text = "SKUs"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Century Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(394, 65)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(82, 17)
        Me.Label3.TabIndex = 920
        Me.Label3.Text = "Fecha Pago:"
        '
        'FechaProg
        '
        Me.FechaProg.CalendarFont = New System.Drawing.Font("Century Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FechaProg.CalendarForeColor = System.Drawing.Color.Navy
        Me.FechaProg.CalendarTitleForeColor = System.Drawing.Color.Navy
        Me.FechaProg.CalendarTrailingForeColor = System.Drawing.Color.Navy
        Me.FechaProg.Font = New System.Drawing.Font("Century Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FechaProg.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.FechaProg.Location = New System.Drawing.Point(477, 64)
        Me.FechaProg.Name = "FechaProg"
        Me.FechaProg.Size = New System.Drawing.Size(100, 21)
        Me.FechaProg.TabIndex = 9
        Me.FechaProg.Tag = "Fecha de Pago"
        Me.FechaProg.Value = New Date(2019, 11, 13, 0, 0, 0, 0)
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Century Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.ForeColor = System.Drawing.Color.Black
        Me.Label33.Location = New System.Drawing.Point(885, 620)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(54, 16)
        Me.Label33.TabIndex = 942
        Me.Label33.Text = "% MAQ."
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Century Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.Black
        Me.Label23.Location = New System.Drawing.Point(890, 594)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(49, 16)
        Me.Label23.TabIndex = 943
        Me.Label23.Text = "% INST."
        '
        'TotalMaq
        '
        Me.TotalMaq.BackColor = System.Drawing.Color.White
        Me.TotalMaq.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TotalMaq.Enabled = False
        Me.TotalMaq.Font = New System.Drawing.Font("Century Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TotalMaq.ForeColor = System.Drawing.Color.Navy
        Me.TotalMaq.Location = New System.Drawing.Point(941, 617)
        Me.TotalMaq.Name = "TotalMaq"
        Me.TotalMaq.ReadOnly = True
        Me.TotalMaq.Size = New System.Drawing.Size(87, 21)
        Me.TotalMaq.TabIndex = 25
        Me.TotalMaq.Tag = "Total Maquinados"
        Me.TotalMaq.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TotalIns
        '
        Me.TotalIns.BackColor = System.Drawing.Color.White
        Me.TotalIns.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TotalIns.Enabled = False
        Me.TotalIns.Font = New System.Drawing.Font("Century Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TotalIns.ForeColor = System.Drawing.Color.Navy
        Me.TotalIns.Location = New System.Drawing.Point(941, 593)
        Me.TotalIns.Name = "TotalIns"
        Me.TotalIns.ReadOnly = True
        Me.TotalIns.Size = New System.Drawing.Size(87, 21)
        Me.TotalIns.TabIndex = 24
        Me.TotalIns.Tag = "Total Instalaciones"
        Me.TotalIns.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Century Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(825, 644)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(114, 17)
        Me.Label8.TabIndex = 922
        Me.Label8.Text = "Móneda de Pago:"
        '
        'Moneda
        '
        Me.Moneda.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.Moneda.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Moneda.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Moneda.Font = New System.Drawing.Font("Century Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Moneda.ForeColor = System.Drawing.Color.Black
        Me.Moneda.Items.AddRange(New Object() {"PESOS - MXN", "DOLAR - USD"})
        Me.Moneda.Location = New System.Drawing.Point(941, 641)
        Me.Moneda.Name = "Moneda"
        Me.Moneda.Size = New System.Drawing.Size(117, 24)
        Me.Moneda.TabIndex = 26
        Me.Moneda.Tag = "Móneda de Pago"
        '
        'Semana
        '
        Me.Semana.BackColor = System.Drawing.Color.White
        Me.Semana.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Semana.Font = New System.Drawing.Font("Century Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Semana.ForeColor = System.Drawing.Color.Black
        Me.Semana.Location = New System.Drawing.Point(583, 61)
        Me.Semana.Name = "Semana"
        Me.Semana.Size = New System.Drawing.Size(32, 21)
        Me.Semana.TabIndex = 11
        Me.Semana.Tag = "Semana"
        Me.Semana.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Semana.Visible = False
        '
        'btnRecalc
        '
        Me.btnRecalc.BackColor = System.Drawing.Color.Transparent
        Me.btnRecalc.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnRecalc.FlatAppearance.BorderSize = 0
        Me.btnRecalc.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRecalc.Font = New System.Drawing.Font("Century Gothic", 7.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRecalc.ForeColor = System.Drawing.Color.White
        Me.btnRecalc.Image = My.Resources.Resources.signo_de_suma18
        Me.btnRecalc.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnRecalc.Location = New System.Drawing.Point(1030, 569)
        Me.btnRecalc.Name = "btnRecalc"
        Me.btnRecalc.Size = New System.Drawing.Size(28, 21)
        Me.btnRecalc.TabIndex = 23
        Me.btnRecalc.UseVisualStyleBackColor = False
        '
        'btnDelReg
        '
        Me.btnDelReg.BackColor = System.Drawing.Color.Transparent
        Me.btnDelReg.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnDelReg.Enabled = False
        Me.btnDelReg.FlatAppearance.BorderSize = 0
        Me.btnDelReg.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDelReg.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDelReg.ForeColor = System.Drawing.Color.White
        Me.btnDelReg.Image = My.Resources.Resources.MenosRojo24
        Me.btnDelReg.Location = New System.Drawing.Point(263, 163)
        Me.btnDelReg.Name = "btnDelReg"
        Me.btnDelReg.Size = New System.Drawing.Size(32, 36)
        Me.btnDelReg.TabIndex = 16
        Me.btnDelReg.UseVisualStyleBackColor = False
        '
        'btnAddReg
        '
        Me.btnAddReg.BackColor = System.Drawing.Color.Transparent
        Me.btnAddReg.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnAddReg.Enabled = False
        Me.btnAddReg.FlatAppearance.BorderSize = 0
        Me.btnAddReg.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAddReg.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAddReg.ForeColor = System.Drawing.Color.White
        Me.btnAddReg.Image = My.Resources.Resources.MasVerde24
        Me.btnAddReg.Location = New System.Drawing.Point(346, 163)
        Me.btnAddReg.Name = "btnAddReg"
        Me.btnAddReg.Size = New System.Drawing.Size(32, 36)
        Me.btnAddReg.TabIndex = 15
        Me.btnAddReg.UseVisualStyleBackColor = False
        Me.btnAddReg.Visible = False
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
        Me.btnHistorial.Location = New System.Drawing.Point(567, 633)
        Me.btnHistorial.Name = "btnHistorial"
        Me.btnHistorial.Size = New System.Drawing.Size(186, 30)
        Me.btnHistorial.TabIndex = 28
        Me.btnHistorial.Text = "&Historial de C. R."
        Me.btnHistorial.UseVisualStyleBackColor = False
        '
        'btnMail
        '
        Me.btnMail.BackColor = System.Drawing.Color.SteelBlue
        Me.btnMail.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnMail.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnMail.FlatAppearance.BorderSize = 0
        Me.btnMail.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMail.Font = New System.Drawing.Font("Century Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMail.ForeColor = System.Drawing.Color.White
        Me.btnMail.Image = My.Resources.Resources.SendUp24
        Me.btnMail.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnMail.Location = New System.Drawing.Point(962, 111)
        Me.btnMail.Name = "btnMail"
        Me.btnMail.Size = New System.Drawing.Size(96, 30)
        Me.btnMail.TabIndex = 4
        Me.btnMail.Text = "&Enviar    "
        Me.btnMail.UseVisualStyleBackColor = False
        '
        'btnImprimir
        '
        Me.btnImprimir.BackColor = System.Drawing.Color.SteelBlue
        Me.btnImprimir.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnImprimir.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnImprimir.FlatAppearance.BorderSize = 0
        Me.btnImprimir.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnImprimir.Font = New System.Drawing.Font("Century Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnImprimir.ForeColor = System.Drawing.Color.White
        Me.btnImprimir.Image = My.Resources.Resources.Print24
        Me.btnImprimir.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnImprimir.Location = New System.Drawing.Point(859, 111)
        Me.btnImprimir.Name = "btnImprimir"
        Me.btnImprimir.Size = New System.Drawing.Size(96, 30)
        Me.btnImprimir.TabIndex = 3
        Me.btnImprimir.Text = "&Imprimir       "
        Me.btnImprimir.UseVisualStyleBackColor = False
        '
        'btnEliminar
        '
        Me.btnEliminar.BackColor = System.Drawing.Color.Firebrick
        Me.btnEliminar.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnEliminar.Enabled = False
        Me.btnEliminar.FlatAppearance.BorderSize = 0
        Me.btnEliminar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnEliminar.Font = New System.Drawing.Font("Century Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEliminar.ForeColor = System.Drawing.Color.White
        Me.btnEliminar.Image = My.Resources.Resources.Eliminar24
        Me.btnEliminar.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnEliminar.Location = New System.Drawing.Point(961, 39)
        Me.btnEliminar.Name = "btnEliminar"
        Me.btnEliminar.Size = New System.Drawing.Size(96, 30)
        Me.btnEliminar.TabIndex = 1
        Me.btnEliminar.Text = "&Cancelar     "
        Me.btnEliminar.UseVisualStyleBackColor = False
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
        Me.btnGrabar.Location = New System.Drawing.Point(859, 76)
        Me.btnGrabar.Name = "btnGrabar"
        Me.btnGrabar.Size = New System.Drawing.Size(198, 30)
        Me.btnGrabar.TabIndex = 2
        Me.btnGrabar.Text = "  &Grabar && Registrar Doc."
        Me.btnGrabar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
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
        Me.btnNuevo.Location = New System.Drawing.Point(859, 39)
        Me.btnNuevo.Name = "btnNuevo"
        Me.btnNuevo.Size = New System.Drawing.Size(96, 30)
        Me.btnNuevo.TabIndex = 0
        Me.btnNuevo.Text = "&Nuevo     "
        Me.btnNuevo.UseVisualStyleBackColor = False
        '
        'LblCredito
        '
        Me.LblCredito.AutoSize = True
        Me.LblCredito.Font = New System.Drawing.Font("Century Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblCredito.ForeColor = System.Drawing.Color.Black
        Me.LblCredito.Location = New System.Drawing.Point(130, 120)
        Me.LblCredito.Name = "LblCredito"
        Me.LblCredito.Size = New System.Drawing.Size(97, 16)
        Me.LblCredito.TabIndex = 944
        Me.LblCredito.Text = "Plazo de pago:"
        Me.LblCredito.Visible = False
        '
        'FrmContraRec
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(1114, 676)
        Me.Controls.Add(Me.LblCredito)
        Me.Controls.Add(Me.Moneda)
        Me.Controls.Add(Me.Label33)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.TotalMaq)
        Me.Controls.Add(Me.TotalIns)
        Me.Controls.Add(Me.Label37)
        Me.Controls.Add(Me.CboBusCR)
        Me.Controls.Add(Me.DGVFacturas)
        Me.Controls.Add(Me.btnRecalc)
        Me.Controls.Add(Me.btnDelReg)
        Me.Controls.Add(Me.btnAddReg)
        Me.Controls.Add(Me.Label26)
        Me.Controls.Add(Me.Estatus)
        Me.Controls.Add(Me.btnHistorial)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.SKUs)
        Me.Controls.Add(Me.Facturas)
        Me.Controls.Add(Me.Linea)
        Me.Controls.Add(Me.NoFactura)
        Me.Controls.Add(Me.IdReg)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.Notas)
        Me.Controls.Add(Me.btnMail)
        Me.Controls.Add(Me.btnImprimir)
        Me.Controls.Add(Me.btnEliminar)
        Me.Controls.Add(Me.btnGrabar)
        Me.Controls.Add(Me.btnNuevo)
        Me.Controls.Add(Me.TotalDoc)
        Me.Controls.Add(Me.NumFacts)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Semana)
        Me.Controls.Add(Me.Elaboro)
        Me.Controls.Add(Me.NoDoc)
        Me.Controls.Add(Me.Proveedor)
        Me.Controls.Add(Me.Tipo)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.FechaProg)
        Me.Controls.Add(Me.Fecha)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PanelBarraTitulo)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmContraRec"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Contra-Recibos"
        Me.PanelBarraTitulo.ResumeLayout(False)
        Me.PanelBarraTitulo.PerformLayout()
        CType(Me.btnMinimizar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnCerrar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DGVFacturas, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BindingSource1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents PanelBarraTitulo As Panel
    Friend WithEvents btnMinimizar As PictureBox
    Friend WithEvents Capturo As TextBox
    Friend WithEvents lblEmpresa As Label
    Friend WithEvents btnCerrar As PictureBox
    Friend WithEvents Label37 As Label
    Friend WithEvents CboBusCR As ComboBox
    Friend WithEvents DGVFacturas As DataGridView
    Friend WithEvents btnRecalc As Button
    Friend WithEvents btnDelReg As Button
    Friend WithEvents btnAddReg As Button
    Friend WithEvents Label26 As Label
    Friend WithEvents Estatus As TextBox
    Friend WithEvents btnHistorial As Button
    Friend WithEvents Label11 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents Linea As TextBox
    Friend WithEvents NoFactura As ComboBox
    Friend WithEvents IdReg As TextBox
    Friend WithEvents Label22 As Label
    Friend WithEvents Notas As TextBox
    Friend WithEvents btnImprimir As Button
    Friend WithEvents btnEliminar As Button
    Friend WithEvents btnGrabar As Button
    Friend WithEvents btnNuevo As Button
    Friend WithEvents TotalDoc As TextBox
    Friend WithEvents NumFacts As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents Elaboro As TextBox
    Friend WithEvents NoDoc As TextBox
    Friend WithEvents Proveedor As ComboBox
    Friend WithEvents Tipo As ComboBox
    Friend WithEvents Label19 As Label
    Friend WithEvents Fecha As DateTimePicker
    Friend WithEvents Label2 As Label
    Friend WithEvents Label18 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents Facturas As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents SKUs As TextBox
    Friend WithEvents Label7 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents FechaProg As DateTimePicker
    Friend WithEvents btnMail As Button
    Friend WithEvents Label33 As Label
    Friend WithEvents Label23 As Label
    Friend WithEvents TotalMaq As TextBox
    Friend WithEvents TotalIns As TextBox
    Friend WithEvents Label8 As Label
    Friend WithEvents Moneda As ComboBox
    Friend WithEvents Semana As TextBox
    Friend WithEvents BindingSource1 As BindingSource
    Friend WithEvents LblCredito As Label
End Class
