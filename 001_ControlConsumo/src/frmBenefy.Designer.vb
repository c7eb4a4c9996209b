<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmBenefy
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
        Me.txtCodigo = New System.Windows.Forms.TextBox()
        Me.lblResultado = New System.Windows.Forms.Label()
        Me.butCancelar = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Name = "Label1"
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.AutoSize = True
        Me.Label1.Text = "Codigo:"
        '
        'txtCodigo
        '
        Me.txtCodigo.Name = "txtCodigo"
        Me.txtCodigo.Location = New System.Drawing.Point(80, 12)
        Me.txtCodigo.Size = New System.Drawing.Size(268, 20)
        Me.txtCodigo.TabIndex = 0
        '
        'lblResultado
        '
        Me.lblResultado.Name = "lblResultado"
        Me.lblResultado.Location = New System.Drawing.Point(12, 44)
        Me.lblResultado.Size = New System.Drawing.Size(336, 50)
        Me.lblResultado.Text = "El canje de beneficios no esta disponible en esta instalacion"
        '
        'butCancelar
        '
        Me.butCancelar.Name = "butCancelar"
        Me.butCancelar.Location = New System.Drawing.Point(256, 100)
        Me.butCancelar.Size = New System.Drawing.Size(92, 36)
        Me.butCancelar.Text = "&Cerrar"
        Me.butCancelar.TabIndex = 1
        Me.butCancelar.UseVisualStyleBackColor = True
        Me.butCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        '
        'frmBenefy
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtCodigo)
        Me.Controls.Add(Me.lblResultado)
        Me.Controls.Add(Me.butCancelar)
        Me.ClientSize = New System.Drawing.Size(360, 150)
        Me.CancelButton = Me.butCancelar
        Me.Text = "Fidelizacion"
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Name = "frmBenefy"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtCodigo As System.Windows.Forms.TextBox
    Friend WithEvents lblResultado As System.Windows.Forms.Label
    Friend WithEvents butCancelar As System.Windows.Forms.Button
End Class
