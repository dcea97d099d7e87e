<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FrmMailAviso
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.Para = New System.Windows.Forms.TextBox()
        Me.Asunto = New System.Windows.Forms.TextBox()
        Me.Mensaje = New System.Windows.Forms.TextBox()
        Me.btnEnviar = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Para
        '
        Me.Para.Location = New System.Drawing.Point(12, 12)
        Me.Para.Name = "Para"
        Me.Para.Size = New System.Drawing.Size(560, 23)
        '
        'Asunto
        '
        Me.Asunto.Location = New System.Drawing.Point(12, 43)
        Me.Asunto.Name = "Asunto"
        Me.Asunto.Size = New System.Drawing.Size(560, 23)
        '
        'Mensaje
        '
        Me.Mensaje.Location = New System.Drawing.Point(12, 74)
        Me.Mensaje.Name = "Mensaje"
        Me.Mensaje.Size = New System.Drawing.Size(560, 120)
        Me.Mensaje.Multiline = True
        '
        'btnEnviar
        '
        Me.btnEnviar.Location = New System.Drawing.Point(12, 202)
        Me.btnEnviar.Name = "btnEnviar"
        Me.btnEnviar.Size = New System.Drawing.Size(560, 23)
        Me.btnEnviar.Text = "btnEnviar"
        '
        'FrmMailAviso
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(584, 245)
        Me.Controls.Add(Me.Para)
        Me.Controls.Add(Me.Asunto)
        Me.Controls.Add(Me.Mensaje)
        Me.Controls.Add(Me.btnEnviar)
        Me.Name = "FrmMailAviso"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Enviar Aviso"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Para As System.Windows.Forms.TextBox
    Friend WithEvents Asunto As System.Windows.Forms.TextBox
    Friend WithEvents Mensaje As System.Windows.Forms.TextBox
    Friend WithEvents btnEnviar As System.Windows.Forms.Button
End Class
