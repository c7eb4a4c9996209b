<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmEntObservacionesIrish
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
        Me.butTeclado = New System.Windows.Forms.Button()
        Me.flpObservaciones = New System.Windows.Forms.FlowLayoutPanel()
        Me.butBorrar = New System.Windows.Forms.Button()
        Me.butAceptar = New System.Windows.Forms.Button()
        Me.butCancelar = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'txtCodigo
        '
        Me.txtCodigo.Name = "txtCodigo"
        Me.txtCodigo.Location = New System.Drawing.Point(12, 12)
        Me.txtCodigo.Size = New System.Drawing.Size(470, 34)
        Me.txtCodigo.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!)
        Me.txtCodigo.TabIndex = 0
        '
        'butTeclado
        '
        Me.butTeclado.Name = "butTeclado"
        Me.butTeclado.Location = New System.Drawing.Point(488, 12)
        Me.butTeclado.Size = New System.Drawing.Size(84, 34)
        Me.butTeclado.Text = "Teclado"
        Me.butTeclado.TabIndex = 1
        Me.butTeclado.UseVisualStyleBackColor = True
        '
        'flpObservaciones
        '
        Me.flpObservaciones.Name = "flpObservaciones"
        Me.flpObservaciones.Location = New System.Drawing.Point(12, 52)
        Me.flpObservaciones.Size = New System.Drawing.Size(560, 290)
        Me.flpObservaciones.AutoScroll = True
        Me.flpObservaciones.TabIndex = 2
        '
        'butBorrar
        '
        Me.butBorrar.Name = "butBorrar"
        Me.butBorrar.Location = New System.Drawing.Point(12, 348)
        Me.butBorrar.Size = New System.Drawing.Size(100, 42)
        Me.butBorrar.Text = "Borrar"
        Me.butBorrar.TabIndex = 3
        Me.butBorrar.UseVisualStyleBackColor = True
        '
        'butAceptar
        '
        Me.butAceptar.Name = "butAceptar"
        Me.butAceptar.Location = New System.Drawing.Point(392, 348)
        Me.butAceptar.Size = New System.Drawing.Size(88, 42)
        Me.butAceptar.Text = "&Aceptar"
        Me.butAceptar.TabIndex = 4
        Me.butAceptar.UseVisualStyleBackColor = True
        '
        'butCancelar
        '
        Me.butCancelar.Name = "butCancelar"
        Me.butCancelar.Location = New System.Drawing.Point(486, 348)
        Me.butCancelar.Size = New System.Drawing.Size(86, 42)
        Me.butCancelar.Text = "&Cancelar"
        Me.butCancelar.TabIndex = 5
        Me.butCancelar.UseVisualStyleBackColor = True
        Me.butCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        '
        'frmEntObservacionesIrish
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.txtCodigo)
        Me.Controls.Add(Me.butTeclado)
        Me.Controls.Add(Me.flpObservaciones)
        Me.Controls.Add(Me.butBorrar)
        Me.Controls.Add(Me.butAceptar)
        Me.Controls.Add(Me.butCancelar)
        Me.ClientSize = New System.Drawing.Size(584, 400)
        Me.AcceptButton = Me.butAceptar
        Me.CancelButton = Me.butCancelar
        Me.Text = "Observaciones"
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Name = "frmEntObservacionesIrish"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents txtCodigo As System.Windows.Forms.TextBox
    Friend WithEvents butTeclado As System.Windows.Forms.Button
    Friend WithEvents flpObservaciones As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents butBorrar As System.Windows.Forms.Button
    Friend WithEvents butAceptar As System.Windows.Forms.Button
    Friend WithEvents butCancelar As System.Windows.Forms.Button
End Class
