<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmKioskoCobro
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
        Me.lblMonto = New System.Windows.Forms.Label()
        Me.lblNombre = New System.Windows.Forms.Label()
        Me.txtNombre = New System.Windows.Forms.TextBox()
        Me.lblNit = New System.Windows.Forms.Label()
        Me.txtNit = New System.Windows.Forms.TextBox()
        Me.butQR = New System.Windows.Forms.Button()
        Me.butCaja = New System.Windows.Forms.Button()
        Me.butCancelar = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblMonto
        '
        Me.lblMonto.Name = "lblMonto"
        Me.lblMonto.Location = New System.Drawing.Point(400, 120)
        Me.lblMonto.Size = New System.Drawing.Size(464, 60)
        Me.lblMonto.Font = New System.Drawing.Font("Microsoft Sans Serif", 36!, System.Drawing.FontStyle.Bold)
        Me.lblMonto.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblNombre
        '
        Me.lblNombre.Name = "lblNombre"
        Me.lblNombre.Location = New System.Drawing.Point(400, 230)
        Me.lblNombre.AutoSize = True
        Me.lblNombre.Text = "Nombre:"
        Me.lblNombre.Font = New System.Drawing.Font("Microsoft Sans Serif", 18!)
        '
        'txtNombre
        '
        Me.txtNombre.Name = "txtNombre"
        Me.txtNombre.Location = New System.Drawing.Point(520, 226)
        Me.txtNombre.Size = New System.Drawing.Size(344, 35)
        Me.txtNombre.Font = New System.Drawing.Font("Microsoft Sans Serif", 18!)
        Me.txtNombre.TabIndex = 0
        '
        'lblNit
        '
        Me.lblNit.Name = "lblNit"
        Me.lblNit.Location = New System.Drawing.Point(400, 290)
        Me.lblNit.AutoSize = True
        Me.lblNit.Text = "NIT/CI:"
        Me.lblNit.Font = New System.Drawing.Font("Microsoft Sans Serif", 18!)
        '
        'txtNit
        '
        Me.txtNit.Name = "txtNit"
        Me.txtNit.Location = New System.Drawing.Point(520, 286)
        Me.txtNit.Size = New System.Drawing.Size(344, 35)
        Me.txtNit.Font = New System.Drawing.Font("Microsoft Sans Serif", 18!)
        Me.txtNit.TabIndex = 1
        '
        'butQR
        '
        Me.butQR.Name = "butQR"
        Me.butQR.Location = New System.Drawing.Point(400, 380)
        Me.butQR.Size = New System.Drawing.Size(464, 90)
        Me.butQR.Text = "Pagar con QR"
        Me.butQR.TabIndex = 2
        Me.butQR.UseVisualStyleBackColor = True
        Me.butQR.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Bold)
        '
        'butCaja
        '
        Me.butCaja.Name = "butCaja"
        Me.butCaja.Location = New System.Drawing.Point(400, 490)
        Me.butCaja.Size = New System.Drawing.Size(464, 90)
        Me.butCaja.Text = "Pagar en Caja"
        Me.butCaja.TabIndex = 3
        Me.butCaja.UseVisualStyleBackColor = True
        Me.butCaja.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Bold)
        '
        'butCancelar
        '
        Me.butCancelar.Name = "butCancelar"
        Me.butCancelar.Location = New System.Drawing.Point(400, 640)
        Me.butCancelar.Size = New System.Drawing.Size(464, 70)
        Me.butCancelar.Text = "Cancelar"
        Me.butCancelar.TabIndex = 4
        Me.butCancelar.UseVisualStyleBackColor = True
        Me.butCancelar.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold)
        '
        'frmKioskoCobro
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.lblMonto)
        Me.Controls.Add(Me.lblNombre)
        Me.Controls.Add(Me.txtNombre)
        Me.Controls.Add(Me.lblNit)
        Me.Controls.Add(Me.txtNit)
        Me.Controls.Add(Me.butQR)
        Me.Controls.Add(Me.butCaja)
        Me.Controls.Add(Me.butCancelar)
        Me.ClientSize = New System.Drawing.Size(1264, 881)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.ControlBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Text = "Kiosko Cobro"
        Me.Name = "frmKioskoCobro"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents lblMonto As System.Windows.Forms.Label
    Friend WithEvents lblNombre As System.Windows.Forms.Label
    Friend WithEvents txtNombre As System.Windows.Forms.TextBox
    Friend WithEvents lblNit As System.Windows.Forms.Label
    Friend WithEvents txtNit As System.Windows.Forms.TextBox
    Friend WithEvents butQR As System.Windows.Forms.Button
    Friend WithEvents butCaja As System.Windows.Forms.Button
    Friend WithEvents butCancelar As System.Windows.Forms.Button
End Class
