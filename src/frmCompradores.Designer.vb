<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCompradores
    Inherits FrmCatUniversalResponsive

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btnFirma = New System.Windows.Forms.Button()
        Me.PanelBotones.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnFirma
        '
        Me.btnFirma.BackColor = System.Drawing.Color.FromArgb(CType(CType(160, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.btnFirma.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnFirma.FlatAppearance.BorderSize = 0
        Me.btnFirma.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnFirma.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFirma.ForeColor = System.Drawing.Color.White
        Me.btnFirma.Location = New System.Drawing.Point(12, 6)
        Me.btnFirma.Name = "btnFirma"
        Me.btnFirma.Size = New System.Drawing.Size(101, 28)
        Me.btnFirma.TabIndex = 2
        Me.btnFirma.Text = "Firma"
        Me.btnFirma.UseVisualStyleBackColor = False
        Me.PanelBotones.Controls.Add(Me.btnFirma)
        '
        'frmCompradores
        '
        Me.ClientSize = New System.Drawing.Size(784, 332)
        Me.Name = "frmCompradores"
        Me.Text = "Catálogo de Compradores"
        Me.PanelBotones.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnFirma As System.Windows.Forms.Button
End Class
