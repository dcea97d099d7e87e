<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmAplicarP
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmAplicarP))
        Me.PanelBarraTitulo = New System.Windows.Forms.Panel()
        Me.lblEmpresa = New System.Windows.Forms.Label()
        Me.btnCerrar = New System.Windows.Forms.PictureBox()
        Me.NoDoc = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Proveedor = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Total = New System.Windows.Forms.TextBox()
        Me.PagoIns = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.FechaPago = New System.Windows.Forms.DateTimePicker()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.btnLogin = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.RefBancIns = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.BancoIns = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.PagoMaq = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.RefBancMaq = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.BancoMaq = New System.Windows.Forms.ComboBox()
        Me.CuentaIns = New System.Windows.Forms.TextBox()
        Me.CuentaMaq = New System.Windows.Forms.TextBox()
        Me.CualBancoIns = New System.Windows.Forms.TextBox()
        Me.CualBancoMaq = New System.Windows.Forms.TextBox()
        Me.PanelBarraTitulo.SuspendLayout()
        CType(Me.btnCerrar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PanelBarraTitulo
        '
        Me.PanelBarraTitulo.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.PanelBarraTitulo.Controls.Add(Me.lblEmpresa)
        Me.PanelBarraTitulo.Controls.Add(Me.btnCerrar)
        Me.PanelBarraTitulo.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelBarraTitulo.Location = New System.Drawing.Point(0, 0)
        Me.PanelBarraTitulo.Name = "PanelBarraTitulo"
        Me.PanelBarraTitulo.Size = New System.Drawing.Size(469, 30)
        Me.PanelBarraTitulo.TabIndex = 9
        '
        'lblEmpresa
        '
        Me.lblEmpresa.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblEmpresa.AutoSize = True
        Me.lblEmpresa.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblEmpresa.Font = New System.Drawing.Font("Century Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEmpresa.ForeColor = System.Drawing.Color.Black
        Me.lblEmpresa.Location = New System.Drawing.Point(136, 5)
        Me.lblEmpresa.Name = "lblEmpresa"
        Me.lblEmpresa.Size = New System.Drawing.Size(180, 19)
        Me.lblEmpresa.TabIndex = 4
        Me.lblEmpresa.Text = "APLICACION DE PAGO"
        Me.lblEmpresa.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'btnCerrar
        '
        Me.btnCerrar.AccessibleDescription = ""
        Me.btnCerrar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCerrar.Image = My.Resources.Resources.Icono_cerrar_FN
        Me.btnCerrar.Location = New System.Drawing.Point(443, 2)
        Me.btnCerrar.Name = "btnCerrar"
        Me.btnCerrar.Size = New System.Drawing.Size(25, 25)
        Me.btnCerrar.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.btnCerrar.TabIndex = 0
        Me.btnCerrar.TabStop = False
        Me.btnCerrar.Tag = ""
        '
        'NoDoc
        '
        Me.NoDoc.BackColor = System.Drawing.Color.DarkSeaGreen
        Me.NoDoc.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.NoDoc.Font = New System.Drawing.Font("Century Gothic", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NoDoc.ForeColor = System.Drawing.Color.White
        Me.NoDoc.Location = New System.Drawing.Point(101, 45)
        Me.NoDoc.Name = "NoDoc"
        Me.NoDoc.ReadOnly = True
        Me.NoDoc.Size = New System.Drawing.Size(172, 14)
        Me.NoDoc.TabIndex = 0
        Me.NoDoc.TabStop = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Century Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.White
        Me.Label7.Location = New System.Drawing.Point(16, 44)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(79, 16)
        Me.Label7.TabIndex = 54
        Me.Label7.Text = "Documento:"
        '
        'Proveedor
        '
        Me.Proveedor.BackColor = System.Drawing.Color.DarkSeaGreen
        Me.Proveedor.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Proveedor.Font = New System.Drawing.Font("Century Gothic", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Proveedor.ForeColor = System.Drawing.Color.White
        Me.Proveedor.Location = New System.Drawing.Point(101, 72)
        Me.Proveedor.Name = "Proveedor"
        Me.Proveedor.ReadOnly = True
        Me.Proveedor.Size = New System.Drawing.Size(255, 14)
        Me.Proveedor.TabIndex = 1
        Me.Proveedor.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Century Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(22, 71)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(73, 16)
        Me.Label1.TabIndex = 56
        Me.Label1.Text = "Proveedor:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Century Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(55, 98)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(39, 16)
        Me.Label2.TabIndex = 56
        Me.Label2.Text = "Total:"
        '
        'Total
        '
        Me.Total.BackColor = System.Drawing.Color.DarkSeaGreen
        Me.Total.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Total.Font = New System.Drawing.Font("Century Gothic", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Total.ForeColor = System.Drawing.Color.White
        Me.Total.Location = New System.Drawing.Point(101, 99)
        Me.Total.Name = "Total"
        Me.Total.ReadOnly = True
        Me.Total.Size = New System.Drawing.Size(112, 14)
        Me.Total.TabIndex = 2
        Me.Total.TabStop = False
        '
        'PagoIns
        '
        Me.PagoIns.BackColor = System.Drawing.Color.White
        Me.PagoIns.Font = New System.Drawing.Font("Century Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PagoIns.ForeColor = System.Drawing.Color.Navy
        Me.PagoIns.Location = New System.Drawing.Point(105, 231)
        Me.PagoIns.Name = "PagoIns"
        Me.PagoIns.Size = New System.Drawing.Size(115, 21)
        Me.PagoIns.TabIndex = 6
        Me.PagoIns.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Century Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(15, 233)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(42, 17)
        Me.Label10.TabIndex = 62
        Me.Label10.Text = "Pago:"
        '
        'FechaPago
        '
        Me.FechaPago.CalendarFont = New System.Drawing.Font("Century Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FechaPago.CalendarForeColor = System.Drawing.Color.Navy
        Me.FechaPago.CalendarTitleForeColor = System.Drawing.Color.Navy
        Me.FechaPago.CalendarTrailingForeColor = System.Drawing.Color.Navy
        Me.FechaPago.Font = New System.Drawing.Font("Century Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FechaPago.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.FechaPago.Location = New System.Drawing.Point(120, 283)
        Me.FechaPago.Name = "FechaPago"
        Me.FechaPago.Size = New System.Drawing.Size(92, 21)
        Me.FechaPago.TabIndex = 11
        Me.FechaPago.Tag = "Fecha de Pago"
        Me.FechaPago.Value = New Date(2019, 11, 13, 0, 0, 0, 0)
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Century Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(16, 285)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(102, 17)
        Me.Label6.TabIndex = 61
        Me.Label6.Text = "Fecha de pago:"
        '
        'btnLogin
        '
        Me.btnLogin.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(164, Byte), Integer))
        Me.btnLogin.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnLogin.FlatAppearance.BorderSize = 0
        Me.btnLogin.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnLogin.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLogin.ForeColor = System.Drawing.Color.White
        Me.btnLogin.Location = New System.Drawing.Point(314, 285)
        Me.btnLogin.Name = "btnLogin"
        Me.btnLogin.Size = New System.Drawing.Size(133, 32)
        Me.btnLogin.TabIndex = 12
        Me.btnLogin.Text = "PAGAR"
        Me.btnLogin.UseVisualStyleBackColor = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Gray
        Me.Panel1.Location = New System.Drawing.Point(19, 124)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(426, 1)
        Me.Panel1.TabIndex = 65
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Century Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(15, 208)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(90, 17)
        Me.Label3.TabIndex = 62
        Me.Label3.Text = "Ref. bancaria:"
        '
        'RefBancIns
        '
        Me.RefBancIns.BackColor = System.Drawing.Color.White
        Me.RefBancIns.Font = New System.Drawing.Font("Century Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RefBancIns.ForeColor = System.Drawing.Color.Navy
        Me.RefBancIns.Location = New System.Drawing.Point(105, 207)
        Me.RefBancIns.Name = "RefBancIns"
        Me.RefBancIns.Size = New System.Drawing.Size(115, 21)
        Me.RefBancIns.TabIndex = 5
        Me.RefBancIns.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Century Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(15, 183)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(55, 17)
        Me.Label4.TabIndex = 62
        Me.Label4.Text = "Cuenta:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Century Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(15, 159)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(49, 17)
        Me.Label5.TabIndex = 62
        Me.Label5.Text = "Banco:"
        '
        'BancoIns
        '
        Me.BancoIns.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.BancoIns.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.BancoIns.BackColor = System.Drawing.Color.White
        Me.BancoIns.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.BancoIns.Font = New System.Drawing.Font("Century Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BancoIns.ForeColor = System.Drawing.Color.Black
        Me.BancoIns.Location = New System.Drawing.Point(105, 156)
        Me.BancoIns.Name = "BancoIns"
        Me.BancoIns.Size = New System.Drawing.Size(115, 24)
        Me.BancoIns.TabIndex = 3
        Me.BancoIns.Tag = "Tipo CR"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Century Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(15, 135)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(100, 16)
        Me.Label8.TabIndex = 62
        Me.Label8.Text = "INSTALACIONES"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Century Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(242, 233)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(42, 17)
        Me.Label9.TabIndex = 62
        Me.Label9.Text = "Pago:"
        '
        'PagoMaq
        '
        Me.PagoMaq.BackColor = System.Drawing.Color.White
        Me.PagoMaq.Font = New System.Drawing.Font("Century Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PagoMaq.ForeColor = System.Drawing.Color.Navy
        Me.PagoMaq.Location = New System.Drawing.Point(332, 231)
        Me.PagoMaq.Name = "PagoMaq"
        Me.PagoMaq.Size = New System.Drawing.Size(115, 21)
        Me.PagoMaq.TabIndex = 10
        Me.PagoMaq.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Century Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(242, 183)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(55, 17)
        Me.Label11.TabIndex = 62
        Me.Label11.Text = "Cuenta:"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Century Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Location = New System.Drawing.Point(242, 208)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(90, 17)
        Me.Label12.TabIndex = 62
        Me.Label12.Text = "Ref. bancaria:"
        '
        'RefBancMaq
        '
        Me.RefBancMaq.BackColor = System.Drawing.Color.White
        Me.RefBancMaq.Font = New System.Drawing.Font("Century Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RefBancMaq.ForeColor = System.Drawing.Color.Navy
        Me.RefBancMaq.Location = New System.Drawing.Point(332, 207)
        Me.RefBancMaq.Name = "RefBancMaq"
        Me.RefBancMaq.Size = New System.Drawing.Size(115, 21)
        Me.RefBancMaq.TabIndex = 9
        Me.RefBancMaq.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Century Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Black
        Me.Label13.Location = New System.Drawing.Point(242, 159)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(49, 17)
        Me.Label13.TabIndex = 62
        Me.Label13.Text = "Banco:"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Century Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Black
        Me.Label14.Location = New System.Drawing.Point(242, 135)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(92, 16)
        Me.Label14.TabIndex = 62
        Me.Label14.Text = "MAQUINADOS"
        '
        'BancoMaq
        '
        Me.BancoMaq.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.BancoMaq.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.BancoMaq.BackColor = System.Drawing.Color.White
        Me.BancoMaq.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.BancoMaq.Font = New System.Drawing.Font("Century Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BancoMaq.ForeColor = System.Drawing.Color.Black
        Me.BancoMaq.Location = New System.Drawing.Point(332, 156)
        Me.BancoMaq.Name = "BancoMaq"
        Me.BancoMaq.Size = New System.Drawing.Size(115, 24)
        Me.BancoMaq.TabIndex = 7
        Me.BancoMaq.Tag = "Tipo CR"
        '
        'CuentaIns
        '
        Me.CuentaIns.BackColor = System.Drawing.Color.White
        Me.CuentaIns.Font = New System.Drawing.Font("Century Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CuentaIns.ForeColor = System.Drawing.Color.Navy
        Me.CuentaIns.Location = New System.Drawing.Point(105, 183)
        Me.CuentaIns.Name = "CuentaIns"
        Me.CuentaIns.ReadOnly = True
        Me.CuentaIns.Size = New System.Drawing.Size(115, 21)
        Me.CuentaIns.TabIndex = 4
        Me.CuentaIns.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'CuentaMaq
        '
        Me.CuentaMaq.BackColor = System.Drawing.Color.White
        Me.CuentaMaq.Font = New System.Drawing.Font("Century Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CuentaMaq.ForeColor = System.Drawing.Color.Navy
        Me.CuentaMaq.Location = New System.Drawing.Point(332, 183)
        Me.CuentaMaq.Name = "CuentaMaq"
        Me.CuentaMaq.ReadOnly = True
        Me.CuentaMaq.Size = New System.Drawing.Size(115, 21)
        Me.CuentaMaq.TabIndex = 8
        Me.CuentaMaq.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'CualBancoIns
        '
        Me.CualBancoIns.BackColor = System.Drawing.Color.White
        Me.CualBancoIns.Font = New System.Drawing.Font("Century Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CualBancoIns.ForeColor = System.Drawing.Color.Navy
        Me.CualBancoIns.Location = New System.Drawing.Point(105, 258)
        Me.CualBancoIns.Name = "CualBancoIns"
        Me.CualBancoIns.Size = New System.Drawing.Size(115, 21)
        Me.CualBancoIns.TabIndex = 6
        Me.CualBancoIns.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.CualBancoIns.Visible = False
        '
        'CualBancoMaq
        '
        Me.CualBancoMaq.BackColor = System.Drawing.Color.White
        Me.CualBancoMaq.Font = New System.Drawing.Font("Century Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CualBancoMaq.ForeColor = System.Drawing.Color.Navy
        Me.CualBancoMaq.Location = New System.Drawing.Point(332, 258)
        Me.CualBancoMaq.Name = "CualBancoMaq"
        Me.CualBancoMaq.Size = New System.Drawing.Size(115, 21)
        Me.CualBancoMaq.TabIndex = 10
        Me.CualBancoMaq.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.CualBancoMaq.Visible = False
        '
        'FrmAplicarP
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.DarkSeaGreen
        Me.ClientSize = New System.Drawing.Size(469, 328)
        Me.Controls.Add(Me.BancoMaq)
        Me.Controls.Add(Me.BancoIns)
        Me.Controls.Add(Me.btnLogin)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.RefBancMaq)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.CuentaMaq)
        Me.Controls.Add(Me.CuentaIns)
        Me.Controls.Add(Me.RefBancIns)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.CualBancoMaq)
        Me.Controls.Add(Me.PagoMaq)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.CualBancoIns)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.PagoIns)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.FechaPago)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Total)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Proveedor)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.NoDoc)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.PanelBarraTitulo)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmAplicarP"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Aplicación de Pago"
        Me.PanelBarraTitulo.ResumeLayout(False)
        Me.PanelBarraTitulo.PerformLayout()
        CType(Me.btnCerrar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents PanelBarraTitulo As Panel
    Friend WithEvents lblEmpresa As Label
    Friend WithEvents btnCerrar As PictureBox
    Friend WithEvents NoDoc As TextBox
    Friend WithEvents Label7 As Label
    Friend WithEvents Proveedor As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Total As TextBox
    Friend WithEvents PagoIns As TextBox
    Friend WithEvents Label10 As Label
    Friend WithEvents FechaPago As DateTimePicker
    Friend WithEvents Label6 As Label
    Friend WithEvents btnLogin As Button
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Label3 As Label
    Friend WithEvents RefBancIns As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents BancoIns As ComboBox
    Friend WithEvents Label8 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents PagoMaq As TextBox
    Friend WithEvents Label11 As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents RefBancMaq As TextBox
    Friend WithEvents Label13 As Label
    Friend WithEvents Label14 As Label
    Friend WithEvents BancoMaq As ComboBox
    Friend WithEvents CuentaIns As TextBox
    Friend WithEvents CuentaMaq As TextBox
    Friend WithEvents CualBancoIns As TextBox
    Friend WithEvents CualBancoMaq As TextBox
End Class
