<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmQRuponesCrear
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtNombre = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtCodigoPais = New System.Windows.Forms.TextBox()
        Me.txtCel = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtNIT = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtMonto = New System.Windows.Forms.TextBox()
        Me.butCrear = New System.Windows.Forms.Button()
        Me.butCancelar = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Name = "Label1"
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.AutoSize = True
        Me.Label1.Text = "Nombre:"
        '
        'txtNombre
        '
        Me.txtNombre.Name = "txtNombre"
        Me.txtNombre.Location = New System.Drawing.Point(90, 12)
        Me.txtNombre.Size = New System.Drawing.Size(256, 20)
        Me.txtNombre.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.Name = "Label2"
        Me.Label2.Location = New System.Drawing.Point(12, 45)
        Me.Label2.AutoSize = True
        Me.Label2.Text = "Cel:"
        '
        'txtCodigoPais
        '
        Me.txtCodigoPais.Name = "txtCodigoPais"
        Me.txtCodigoPais.Location = New System.Drawing.Point(90, 42)
        Me.txtCodigoPais.Size = New System.Drawing.Size(50, 20)
        Me.txtCodigoPais.TabIndex = 1
        Me.txtCodigoPais.Text = "591"
        '
        'txtCel
        '
        Me.txtCel.Name = "txtCel"
        Me.txtCel.Location = New System.Drawing.Point(146, 42)
        Me.txtCel.Size = New System.Drawing.Size(200, 20)
        Me.txtCel.TabIndex = 2
        '
        'Label4
        '
        Me.Label4.Name = "Label4"
        Me.Label4.Location = New System.Drawing.Point(12, 75)
        Me.Label4.AutoSize = True
        Me.Label4.Text = "NIT:"
        '
        'txtNIT
        '
        Me.txtNIT.Name = "txtNIT"
        Me.txtNIT.Location = New System.Drawing.Point(90, 72)
        Me.txtNIT.Size = New System.Drawing.Size(256, 20)
        Me.txtNIT.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.Name = "Label3"
        Me.Label3.Location = New System.Drawing.Point(12, 105)
        Me.Label3.AutoSize = True
        Me.Label3.Text = "Monto:"
        '
        'txtMonto
        '
        Me.txtMonto.Name = "txtMonto"
        Me.txtMonto.Location = New System.Drawing.Point(90, 102)
        Me.txtMonto.Size = New System.Drawing.Size(120, 20)
        Me.txtMonto.TabIndex = 4
        '
        'butCrear
        '
        Me.butCrear.Name = "butCrear"
        Me.butCrear.Location = New System.Drawing.Point(90, 150)
        Me.butCrear.Size = New System.Drawing.Size(120, 40)
        Me.butCrear.Text = "&Crear QRupon"
        Me.butCrear.TabIndex = 5
        Me.butCrear.UseVisualStyleBackColor = True
        '
        'butCancelar
        '
        Me.butCancelar.Name = "butCancelar"
        Me.butCancelar.Location = New System.Drawing.Point(226, 150)
        Me.butCancelar.Size = New System.Drawing.Size(120, 40)
        Me.butCancelar.Text = "&Cancelar"
        Me.butCancelar.TabIndex = 6
        Me.butCancelar.UseVisualStyleBackColor = True
        Me.butCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        '
        'frmQRuponesCrear
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtNombre)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtCodigoPais)
        Me.Controls.Add(Me.txtCel)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtNIT)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtMonto)
        Me.Controls.Add(Me.butCrear)
        Me.Controls.Add(Me.butCancelar)
        Me.ClientSize = New System.Drawing.Size(360, 230)
        Me.AcceptButton = Me.butCrear
        Me.CancelButton = Me.butCancelar
        Me.Text = "Crear QRupon"
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Name = "frmQRuponesCrear"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtNombre As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtCodigoPais As System.Windows.Forms.TextBox
    Friend WithEvents txtCel As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtNIT As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtMonto As System.Windows.Forms.TextBox
    Friend WithEvents butCrear As System.Windows.Forms.Button
    Friend WithEvents butCancelar As System.Windows.Forms.Button
End Class
