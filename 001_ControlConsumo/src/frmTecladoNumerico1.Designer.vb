<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmTecladoNumerico1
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
        Me.txtCodigo = New CuadroDeTexto()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.rbBs = New System.Windows.Forms.RadioButton()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.flpTeclas = New System.Windows.Forms.FlowLayoutPanel()
        Me.Button11 = New System.Windows.Forms.Button()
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
        Me.txtCodigo.Size = New System.Drawing.Size(212, 34)
        Me.txtCodigo.TabIndex = 0
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.rbBs)
        Me.GroupBox1.Controls.Add(Me.RadioButton1)
        Me.GroupBox1.Controls.Add(Me.flpTeclas)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 52)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(212, 260)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        '
        'rbBs
        '
        Me.rbBs.AutoSize = True
        Me.rbBs.Checked = True
        Me.rbBs.Location = New System.Drawing.Point(10, 14)
        Me.rbBs.Name = "rbBs"
        Me.rbBs.Text = "Bs"
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Location = New System.Drawing.Point(70, 14)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Text = "$us"
        '
        'flpTeclas
        '
        Me.flpTeclas.Location = New System.Drawing.Point(4, 36)
        Me.flpTeclas.Name = "flpTeclas"
        Me.flpTeclas.Size = New System.Drawing.Size(204, 220)
        '
        'Button11
        '
        Me.Button11.Location = New System.Drawing.Point(12, 318)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(64, 40)
        Me.Button11.Text = "Limpiar"
        '
        'butAceptar
        '
        Me.butAceptar.Location = New System.Drawing.Point(82, 318)
        Me.butAceptar.Name = "butAceptar"
        Me.butAceptar.Size = New System.Drawing.Size(72, 40)
        Me.butAceptar.Text = "&Aceptar"
        '
        'butCancelar
        '
        Me.butCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.butCancelar.Location = New System.Drawing.Point(160, 318)
        Me.butCancelar.Name = "butCancelar"
        Me.butCancelar.Size = New System.Drawing.Size(64, 40)
        Me.butCancelar.Text = "&Cancelar"
        '
        'frmTecladoNumerico1
        '
        Me.AcceptButton = Me.butAceptar
        Me.CancelButton = Me.butCancelar
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(236, 370)
        Me.Controls.Add(Me.txtCodigo)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Button11)
        Me.Controls.Add(Me.butAceptar)
        Me.Controls.Add(Me.butCancelar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTecladoNumerico1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Teclado"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents txtCodigo As CuadroDeTexto
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents rbBs As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents flpTeclas As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents Button11 As System.Windows.Forms.Button
    Friend WithEvents butAceptar As System.Windows.Forms.Button
    Friend WithEvents butCancelar As System.Windows.Forms.Button
End Class
