<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmSemanas
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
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

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmSemanas))
        Me.PanelBarraTitulo = New System.Windows.Forms.Panel()
        Me.btnMinimizar = New System.Windows.Forms.PictureBox()
        Me.btnCerrar = New System.Windows.Forms.PictureBox()
        Me.lblEmpresa = New System.Windows.Forms.Label()
        Me.Desde = New System.Windows.Forms.DateTimePicker()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Hasta = New System.Windows.Forms.DateTimePicker()
        Me.LblMensaje1 = New System.Windows.Forms.Label()
        Me.lblPorcentaje1 = New System.Windows.Forms.Label()
        Me.BtnCrearSem = New System.Windows.Forms.Button()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.PanelBarraTitulo.SuspendLayout()
        CType(Me.btnMinimizar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnCerrar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PanelBarraTitulo
        '
        Me.PanelBarraTitulo.BackColor = System.Drawing.Color.FromArgb(CType(CType(160, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.PanelBarraTitulo.Controls.Add(Me.btnMinimizar)
        Me.PanelBarraTitulo.Controls.Add(Me.btnCerrar)
        Me.PanelBarraTitulo.Controls.Add(Me.lblEmpresa)
        Me.PanelBarraTitulo.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelBarraTitulo.Location = New System.Drawing.Point(0, 0)
        Me.PanelBarraTitulo.Name = "PanelBarraTitulo"
        Me.PanelBarraTitulo.Size = New System.Drawing.Size(483, 30)
        Me.PanelBarraTitulo.TabIndex = 16
        '
        'btnMinimizar
        '
        Me.btnMinimizar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnMinimizar.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnMinimizar.Image = My.Resources.Resources.Icono_Minimizar
        Me.btnMinimizar.Location = New System.Drawing.Point(429, 2)
        Me.btnMinimizar.Name = "btnMinimizar"
        Me.btnMinimizar.Size = New System.Drawing.Size(25, 25)
        Me.btnMinimizar.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.btnMinimizar.TabIndex = 902
        Me.btnMinimizar.TabStop = False
        '
        'btnCerrar
        '
        Me.btnCerrar.AccessibleDescription = ""
        Me.btnCerrar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCerrar.Image = My.Resources.Resources.Icono_cerrar_FN
        Me.btnCerrar.Location = New System.Drawing.Point(457, 2)
        Me.btnCerrar.Name = "btnCerrar"
        Me.btnCerrar.Size = New System.Drawing.Size(25, 25)
        Me.btnCerrar.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.btnCerrar.TabIndex = 0
        Me.btnCerrar.TabStop = False
        Me.btnCerrar.Tag = ""
        '
        'lblEmpresa
        '
        Me.lblEmpresa.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblEmpresa.AutoSize = True
        Me.lblEmpresa.BackColor = System.Drawing.Color.FromArgb(CType(CType(160, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.lblEmpresa.Font = New System.Drawing.Font("Century Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEmpresa.ForeColor = System.Drawing.Color.White
        Me.lblEmpresa.Location = New System.Drawing.Point(108, 5)
        Me.lblEmpresa.Name = "lblEmpresa"
        Me.lblEmpresa.Size = New System.Drawing.Size(219, 19)
        Me.lblEmpresa.TabIndex = 4
        Me.lblEmpresa.Text = "Creación Semanas - Anual"
        Me.lblEmpresa.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Desde
        '
        Me.Desde.CalendarFont = New System.Drawing.Font("Century Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Desde.CalendarForeColor = System.Drawing.Color.Navy
        Me.Desde.CalendarTitleForeColor = System.Drawing.Color.Navy
        Me.Desde.CalendarTrailingForeColor = System.Drawing.Color.Navy
        Me.Desde.Font = New System.Drawing.Font("Century Gothic", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Desde.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.Desde.Location = New System.Drawing.Point(30, 87)
        Me.Desde.Name = "Desde"
        Me.Desde.Size = New System.Drawing.Size(146, 30)
        Me.Desde.TabIndex = 453
        Me.Desde.Value = New Date(2024, 6, 6, 0, 0, 0, 0)
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Century Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Location = New System.Drawing.Point(21, 62)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(171, 21)
        Me.Label12.TabIndex = 454
        Me.Label12.Text = "Primer LUNES del año"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Century Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(240, 62)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(210, 21)
        Me.Label1.TabIndex = 454
        Me.Label1.Text = "Primer DOMINGO del año"
        '
        'Hasta
        '
        Me.Hasta.CalendarFont = New System.Drawing.Font("Century Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Hasta.CalendarForeColor = System.Drawing.Color.Navy
        Me.Hasta.CalendarTitleForeColor = System.Drawing.Color.Navy
        Me.Hasta.CalendarTrailingForeColor = System.Drawing.Color.Navy
        Me.Hasta.Font = New System.Drawing.Font("Century Gothic", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Hasta.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.Hasta.Location = New System.Drawing.Point(262, 87)
        Me.Hasta.Name = "Hasta"
        Me.Hasta.Size = New System.Drawing.Size(146, 30)
        Me.Hasta.TabIndex = 453
        Me.Hasta.Value = New Date(2024, 6, 6, 0, 0, 0, 0)
        '
        'LblMensaje1
        '
        Me.LblMensaje1.AutoSize = True
        Me.LblMensaje1.BackColor = System.Drawing.Color.Transparent
        Me.LblMensaje1.Font = New System.Drawing.Font("Century Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblMensaje1.ForeColor = System.Drawing.Color.Maroon
        Me.LblMensaje1.Location = New System.Drawing.Point(110, 293)
        Me.LblMensaje1.Name = "LblMensaje1"
        Me.LblMensaje1.Size = New System.Drawing.Size(265, 19)
        Me.LblMensaje1.TabIndex = 458
        Me.LblMensaje1.Text = "Listo, semanas creadas con éxito!"
        Me.LblMensaje1.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.LblMensaje1.Visible = False
        '
        'lblPorcentaje1
        '
        Me.lblPorcentaje1.AutoSize = True
        Me.lblPorcentaje1.BackColor = System.Drawing.Color.Transparent
        Me.lblPorcentaje1.Font = New System.Drawing.Font("Century Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPorcentaje1.Location = New System.Drawing.Point(224, 295)
        Me.lblPorcentaje1.Name = "lblPorcentaje1"
        Me.lblPorcentaje1.Size = New System.Drawing.Size(36, 16)
        Me.lblPorcentaje1.TabIndex = 456
        Me.lblPorcentaje1.Text = "   %   "
        Me.lblPorcentaje1.Visible = False
        '
        'BtnCrearSem
        '
        Me.BtnCrearSem.BackColor = System.Drawing.Color.FromArgb(CType(CType(160, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.BtnCrearSem.FlatAppearance.BorderSize = 0
        Me.BtnCrearSem.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnCrearSem.Font = New System.Drawing.Font("Century Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnCrearSem.ForeColor = System.Drawing.Color.White
        Me.BtnCrearSem.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnCrearSem.Location = New System.Drawing.Point(159, 207)
        Me.BtnCrearSem.Name = "BtnCrearSem"
        Me.BtnCrearSem.Size = New System.Drawing.Size(183, 57)
        Me.BtnCrearSem.TabIndex = 455
        Me.BtnCrearSem.Text = "Crear Semanas del Año"
        Me.BtnCrearSem.UseVisualStyleBackColor = False
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(73, 291)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(336, 23)
        Me.ProgressBar1.TabIndex = 457
        Me.ProgressBar1.Visible = False
        '
        'FrmSemanas
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(483, 355)
        Me.Controls.Add(Me.LblMensaje1)
        Me.Controls.Add(Me.lblPorcentaje1)
        Me.Controls.Add(Me.BtnCrearSem)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.Hasta)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Desde)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.PanelBarraTitulo)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmSemanas"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Semanas - Anual"
        Me.PanelBarraTitulo.ResumeLayout(False)
        Me.PanelBarraTitulo.PerformLayout()
        CType(Me.btnMinimizar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnCerrar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents PanelBarraTitulo As Panel
    Friend WithEvents btnMinimizar As PictureBox
    Friend WithEvents btnCerrar As PictureBox
    Friend WithEvents lblEmpresa As Label
    Friend WithEvents Desde As DateTimePicker
    Friend WithEvents Label12 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents Hasta As DateTimePicker
    Friend WithEvents LblMensaje1 As Label
    Friend WithEvents lblPorcentaje1 As Label
    Friend WithEvents BtnCrearSem As Button
    Friend WithEvents ProgressBar1 As ProgressBar
End Class
