<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmReportesMainLite
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.butVentas = New System.Windows.Forms.Button()
        Me.butDeudas = New System.Windows.Forms.Button()
        Me.butVentaDetalle = New System.Windows.Forms.Button()
        Me.butFacturas = New System.Windows.Forms.Button()
        Me.butcobranzas = New System.Windows.Forms.Button()
        Me.butFacturasLite = New System.Windows.Forms.Button()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.ButCustom = New System.Windows.Forms.Button()
        Me.ButTurnos = New System.Windows.Forms.Button()
        Me.butGastos = New System.Windows.Forms.Button()
        Me.pbMain = New System.Windows.Forms.PictureBox()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'butVentas
        '
        Me.butVentas.Location = New System.Drawing.Point(61, 25)
        Me.butVentas.Name = "butVentas"
        Me.butVentas.Size = New System.Drawing.Size(106, 46)
        Me.butVentas.TabIndex = 0
        Me.butVentas.Text = "Ventas"
        Me.butVentas.UseVisualStyleBackColor = True
        '
        'butDeudas
        '
        Me.butDeudas.Location = New System.Drawing.Point(61, 210)
        Me.butDeudas.Name = "butDeudas"
        Me.butDeudas.Size = New System.Drawing.Size(106, 46)
        Me.butDeudas.TabIndex = 1
        Me.butDeudas.Text = "Deudas"
        Me.butDeudas.UseVisualStyleBackColor = True
        '
        'butVentaDetalle
        '
        Me.butVentaDetalle.Location = New System.Drawing.Point(61, 88)
        Me.butVentaDetalle.Name = "butVentaDetalle"
        Me.butVentaDetalle.Size = New System.Drawing.Size(106, 46)
        Me.butVentaDetalle.TabIndex = 2
        Me.butVentaDetalle.Text = "Ventas Detalle"
        Me.butVentaDetalle.UseVisualStyleBackColor = True
        '
        'butFacturas
        '
        Me.butFacturas.Location = New System.Drawing.Point(207, 150)
        Me.butFacturas.Name = "butFacturas"
        Me.butFacturas.Size = New System.Drawing.Size(106, 46)
        Me.butFacturas.TabIndex = 10
        Me.butFacturas.Text = "Facturas"
        Me.butFacturas.UseVisualStyleBackColor = True
        '
        'butcobranzas
        '
        Me.butcobranzas.Location = New System.Drawing.Point(61, 150)
        Me.butcobranzas.Name = "butcobranzas"
        Me.butcobranzas.Size = New System.Drawing.Size(106, 46)
        Me.butcobranzas.TabIndex = 17
        Me.butcobranzas.Text = "Cobranzas"
        Me.butcobranzas.UseVisualStyleBackColor = True
        '
        'butFacturasLite
        '
        Me.butFacturasLite.Location = New System.Drawing.Point(207, 210)
        Me.butFacturasLite.Name = "butFacturasLite"
        Me.butFacturasLite.Size = New System.Drawing.Size(106, 46)
        Me.butFacturasLite.TabIndex = 18
        Me.butFacturasLite.Text = "Facturas Lite"
        Me.butFacturasLite.UseVisualStyleBackColor = True
        Me.butFacturasLite.Visible = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Location = New System.Drawing.Point(4, 1)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(33, 47)
        Me.PictureBox1.TabIndex = 19
        Me.PictureBox1.TabStop = False
        '
        'ButCustom
        '
        Me.ButCustom.Location = New System.Drawing.Point(207, 88)
        Me.ButCustom.Name = "ButCustom"
        Me.ButCustom.Size = New System.Drawing.Size(106, 46)
        Me.ButCustom.TabIndex = 33
        Me.ButCustom.Text = "Custom"
        Me.ButCustom.UseVisualStyleBackColor = True
        '
        'ButTurnos
        '
        Me.ButTurnos.Location = New System.Drawing.Point(207, 25)
        Me.ButTurnos.Name = "ButTurnos"
        Me.ButTurnos.Size = New System.Drawing.Size(106, 46)
        Me.ButTurnos.TabIndex = 34
        Me.ButTurnos.Text = "Turnos"
        Me.ButTurnos.UseVisualStyleBackColor = True
        '
        'butGastos
        '
        Me.butGastos.Location = New System.Drawing.Point(207, 210)
        Me.butGastos.Name = "butGastos"
        Me.butGastos.Size = New System.Drawing.Size(106, 46)
        Me.butGastos.TabIndex = 35
        Me.butGastos.Text = "Gastos"
        Me.butGastos.UseVisualStyleBackColor = True
        '
        'pbMain
        '
        Me.pbMain.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pbMain.BackColor = System.Drawing.Color.Transparent
        Me.pbMain.BackgroundImage = Global.ControlConsumo.My.Resources.Resources.Logo_Transparente
        Me.pbMain.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pbMain.Location = New System.Drawing.Point(335, 250)
        Me.pbMain.Name = "pbMain"
        Me.pbMain.Size = New System.Drawing.Size(33, 36)
        Me.pbMain.TabIndex = 45
        Me.pbMain.TabStop = False
        '
        'frmReportesMainLite
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(366, 284)
        Me.Controls.Add(Me.pbMain)
        Me.Controls.Add(Me.butGastos)
        Me.Controls.Add(Me.ButTurnos)
        Me.Controls.Add(Me.ButCustom)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.butFacturasLite)
        Me.Controls.Add(Me.butcobranzas)
        Me.Controls.Add(Me.butFacturas)
        Me.Controls.Add(Me.butVentaDetalle)
        Me.Controls.Add(Me.butDeudas)
        Me.Controls.Add(Me.butVentas)
        Me.Name = "frmReportesMainLite"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Reportes"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents butVentas As Button
    Friend WithEvents butDeudas As Button
    Friend WithEvents butVentaDetalle As Button
    Friend WithEvents butFacturas As Button
    Friend WithEvents butcobranzas As Button
    Friend WithEvents butFacturasLite As Button
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents ButCustom As Button
    Friend WithEvents ButTurnos As Button
    Friend WithEvents butGastos As Button
    Friend WithEvents pbMain As PictureBox
End Class
