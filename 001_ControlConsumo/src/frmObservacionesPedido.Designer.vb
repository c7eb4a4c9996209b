<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmObservacionesPedido
    Inherits System.Windows.Forms.Form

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

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.txtCodigo = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.flpTeclas = New System.Windows.Forms.FlowLayoutPanel()
        Me.butEspacio = New System.Windows.Forms.Button()
        Me.butBorrar = New System.Windows.Forms.Button()
        Me.butAceptar = New System.Windows.Forms.Button()
        Me.butCancelar = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtCodigo
        '
        Me.txtCodigo.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!)
        Me.txtCodigo.Location = New System.Drawing.Point(12, 12)
        Me.txtCodigo.Name = "txtCodigo"
        Me.txtCodigo.Size = New System.Drawing.Size(560, 34)
        Me.txtCodigo.TabIndex = 0
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.flpTeclas)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 52)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(560, 190)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        '
        'flpTeclas
        '
        Me.flpTeclas.Location = New System.Drawing.Point(4, 16)
        Me.flpTeclas.Name = "flpTeclas"
        Me.flpTeclas.Size = New System.Drawing.Size(552, 170)
        '
        'butEspacio
        '
        Me.butEspacio.Location = New System.Drawing.Point(12, 248)
        Me.butEspacio.Name = "butEspacio"
        Me.butEspacio.Size = New System.Drawing.Size(300, 46)
        Me.butEspacio.Text = "Espacio"
        '
        'butBorrar
        '
        Me.butBorrar.Location = New System.Drawing.Point(318, 248)
        Me.butBorrar.Name = "butBorrar"
        Me.butBorrar.Size = New System.Drawing.Size(90, 46)
        Me.butBorrar.Text = "<"
        '
        'butAceptar
        '
        Me.butAceptar.Location = New System.Drawing.Point(414, 248)
        Me.butAceptar.Name = "butAceptar"
        Me.butAceptar.Size = New System.Drawing.Size(74, 46)
        Me.butAceptar.Text = "&Aceptar"
        '
        'butCancelar
        '
        Me.butCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.butCancelar.Location = New System.Drawing.Point(494, 248)
        Me.butCancelar.Name = "butCancelar"
        Me.butCancelar.Size = New System.Drawing.Size(78, 46)
        Me.butCancelar.Text = "&Cancelar"
        '
        'frmObservacionesPedido
        '
        Me.AcceptButton = Me.butAceptar
        Me.CancelButton = Me.butCancelar
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(584, 306)
        Me.Controls.Add(Me.txtCodigo)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.butEspacio)
        Me.Controls.Add(Me.butBorrar)
        Me.Controls.Add(Me.butAceptar)
        Me.Controls.Add(Me.butCancelar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmObservacionesPedido"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Teclado"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents txtCodigo As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents flpTeclas As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents butEspacio As System.Windows.Forms.Button
    Friend WithEvents butBorrar As System.Windows.Forms.Button
    Friend WithEvents butAceptar As System.Windows.Forms.Button
    Friend WithEvents butCancelar As System.Windows.Forms.Button
End Class
