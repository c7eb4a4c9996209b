<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAdminRestomenu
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
        Me.butRepartidores = New System.Windows.Forms.Button()
        Me.butReporte = New System.Windows.Forms.Button()
        Me.butActulizador = New System.Windows.Forms.Button()
        Me.buttonTestQR = New System.Windows.Forms.Button()
        Me.chbDelivery = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        '
        'butRepartidores
        '
        Me.butRepartidores.Location = New System.Drawing.Point(83, 51)
        Me.butRepartidores.Name = "butRepartidores"
        Me.butRepartidores.Size = New System.Drawing.Size(103, 36)
        Me.butRepartidores.TabIndex = 1000000021
        Me.butRepartidores.Text = "Repartidores"
        Me.butRepartidores.UseVisualStyleBackColor = True
        '
        'butReporte
        '
        Me.butReporte.Location = New System.Drawing.Point(83, 99)
        Me.butReporte.Name = "butReporte"
        Me.butReporte.Size = New System.Drawing.Size(103, 36)
        Me.butReporte.TabIndex = 1000000022
        Me.butReporte.Text = "Reporte"
        Me.butReporte.UseVisualStyleBackColor = True
        '
        'butActulizador
        '
        Me.butActulizador.Location = New System.Drawing.Point(83, 151)
        Me.butActulizador.Name = "butActulizador"
        Me.butActulizador.Size = New System.Drawing.Size(103, 36)
        Me.butActulizador.TabIndex = 1000000023
        Me.butActulizador.Text = "Actualizar Sistema"
        Me.butActulizador.UseVisualStyleBackColor = True
        '
        'buttonTestQR
        '
        Me.buttonTestQR.Location = New System.Drawing.Point(83, 13)
        Me.buttonTestQR.Name = "buttonTestQR"
        Me.buttonTestQR.Size = New System.Drawing.Size(103, 30)
        Me.buttonTestQR.TabIndex = 1000000024
        Me.buttonTestQR.Text = "Generar QR"
        Me.buttonTestQR.UseVisualStyleBackColor = True
        '
        'chbDelivery
        '
        Me.chbDelivery.AutoSize = True
        Me.chbDelivery.Location = New System.Drawing.Point(192, 13)
        Me.chbDelivery.Name = "chbDelivery"
        Me.chbDelivery.Size = New System.Drawing.Size(93, 30)
        Me.chbDelivery.TabIndex = 1000000025
        Me.chbDelivery.Text = "Incluir delivery" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " en QR"
        Me.chbDelivery.UseVisualStyleBackColor = True
        '
        'frmAdminRestomenu
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(295, 213)
        Me.Controls.Add(Me.chbDelivery)
        Me.Controls.Add(Me.buttonTestQR)
        Me.Controls.Add(Me.butActulizador)
        Me.Controls.Add(Me.butReporte)
        Me.Controls.Add(Me.butRepartidores)
        Me.Name = "frmAdminRestomenu"
        Me.Text = "Admin Restomenu"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents butRepartidores As Button
    Friend WithEvents butReporte As Button
    Friend WithEvents butActulizador As Button
    Friend WithEvents buttonTestQR As Button
    Friend WithEvents chbDelivery As CheckBox
End Class
