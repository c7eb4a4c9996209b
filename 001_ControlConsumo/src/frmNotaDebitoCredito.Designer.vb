<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNotaDebitoCredito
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
        Me.Label11 = New System.Windows.Forms.Label()
        Me.dtpFechaFactura = New System.Windows.Forms.DateTimePicker()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblNit = New System.Windows.Forms.Label()
        Me.lblEstado = New System.Windows.Forms.Label()
        Me.dgvDetalleOriginal = New System.Windows.Forms.DataGridView()
        Me.dgvItemsDebito = New System.Windows.Forms.DataGridView()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.butEmitir = New System.Windows.Forms.Button()
        Me.butclose = New System.Windows.Forms.Button()
        Me.txtTotal2 = New ControlConsumo.CuadroDeTexto()
        Me.txtEstadoSiat = New ControlConsumo.CuadroDeTexto()
        Me.txtNro = New ControlConsumo.CuadroDeTexto()
        Me.txtCodigoCUFfactura = New ControlConsumo.CuadroDeTexto()
        Me.txtMonto = New ControlConsumo.CuadroDeTexto()
        Me.txtNombre = New ControlConsumo.CuadroDeTexto()
        Me.txtNit = New ControlConsumo.CuadroDeTexto()
        Me.butTest = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtCorreo = New ControlConsumo.CuadroDeTexto()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtDescuento = New ControlConsumo.CuadroDeTexto()
        CType(Me.dgvDetalleOriginal, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvItemsDebito, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(27, 28)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(54, 13)
        Me.Label11.TabIndex = 1000000057
        Me.Label11.Text = "Factura:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'dtpFechaFactura
        '
        Me.dtpFechaFactura.Checked = False
        Me.dtpFechaFactura.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.dtpFechaFactura.CustomFormat = "dd/MM/yyyy HH:mm:ss"
        Me.dtpFechaFactura.Enabled = False
        Me.dtpFechaFactura.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpFechaFactura.Location = New System.Drawing.Point(82, 75)
        Me.dtpFechaFactura.Name = "dtpFechaFactura"
        Me.dtpFechaFactura.Size = New System.Drawing.Size(144, 20)
        Me.dtpFechaFactura.TabIndex = 1000000055
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(284, 56)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(43, 13)
        Me.Label6.TabIndex = 1000000054
        Me.Label6.Text = "Codigo:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(809, 338)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(34, 13)
        Me.Label5.TabIndex = 1000000052
        Me.Label5.Text = "Total:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(39, 78)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(40, 13)
        Me.Label4.TabIndex = 1000000050
        Me.Label4.Text = "Fecha:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(280, 30)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(47, 13)
        Me.Label3.TabIndex = 1000000049
        Me.Label3.Text = "Nombre:"
        '
        'lblNit
        '
        Me.lblNit.Location = New System.Drawing.Point(27, 53)
        Me.lblNit.Name = "lblNit"
        Me.lblNit.Size = New System.Drawing.Size(54, 13)
        Me.lblNit.TabIndex = 1000000047
        Me.lblNit.Text = "NIT:"
        Me.lblNit.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblEstado
        '
        Me.lblEstado.Location = New System.Drawing.Point(253, 81)
        Me.lblEstado.Name = "lblEstado"
        Me.lblEstado.Size = New System.Drawing.Size(74, 13)
        Me.lblEstado.TabIndex = 1000000058
        Me.lblEstado.Text = "Estado SIAT:"
        Me.lblEstado.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'dgvDetalleOriginal
        '
        Me.dgvDetalleOriginal.AllowUserToAddRows = False
        Me.dgvDetalleOriginal.AllowUserToDeleteRows = False
        Me.dgvDetalleOriginal.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvDetalleOriginal.Location = New System.Drawing.Point(12, 120)
        Me.dgvDetalleOriginal.Name = "dgvDetalleOriginal"
        Me.dgvDetalleOriginal.Size = New System.Drawing.Size(984, 209)
        Me.dgvDetalleOriginal.TabIndex = 1000000060
        '
        'dgvItemsDebito
        '
        Me.dgvItemsDebito.AllowUserToAddRows = False
        Me.dgvItemsDebito.AllowUserToDeleteRows = False
        Me.dgvItemsDebito.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvItemsDebito.Location = New System.Drawing.Point(12, 371)
        Me.dgvItemsDebito.Name = "dgvItemsDebito"
        Me.dgvItemsDebito.Size = New System.Drawing.Size(984, 209)
        Me.dgvItemsDebito.TabIndex = 1000000061
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(809, 589)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(34, 13)
        Me.Label1.TabIndex = 1000000063
        Me.Label1.Text = "Total:"
        '
        'butEmitir
        '
        Me.butEmitir.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butEmitir.Location = New System.Drawing.Point(356, 589)
        Me.butEmitir.Name = "butEmitir"
        Me.butEmitir.Size = New System.Drawing.Size(82, 31)
        Me.butEmitir.TabIndex = 1000000064
        Me.butEmitir.Text = "Emitir"
        Me.butEmitir.UseVisualStyleBackColor = True
        '
        'butclose
        '
        Me.butclose.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butclose.Location = New System.Drawing.Point(451, 589)
        Me.butclose.Name = "butclose"
        Me.butclose.Size = New System.Drawing.Size(82, 31)
        Me.butclose.TabIndex = 1000000065
        Me.butclose.Text = "Salir"
        Me.butclose.UseVisualStyleBackColor = True
        '
        'txtTotal2
        '
        Me.txtTotal2.EsUnicoCampo = ""
        Me.txtTotal2.EsUnicoCampoID = ""
        Me.txtTotal2.EsUnicoID = 0
        Me.txtTotal2.EsUnicoTabla = ""
        Me.txtTotal2.Location = New System.Drawing.Point(846, 586)
        Me.txtTotal2.Minimo = 0
        Me.txtTotal2.Modificado = False
        Me.txtTotal2.Name = "txtTotal2"
        Me.txtTotal2.Numerico_EsNumerico = False
        Me.txtTotal2.Numerico_NumeroDecimales = 0
        Me.txtTotal2.Numerico_SeparadorMiles = False
        Me.txtTotal2.Obligatorio = False
        Me.txtTotal2.ParametroID = 0
        Me.txtTotal2.ReadOnly = True
        Me.txtTotal2.Size = New System.Drawing.Size(150, 20)
        Me.txtTotal2.TabIndex = 1000000062
        Me.txtTotal2.ValorMaximo = 0.0R
        Me.txtTotal2.ValorMinimo = 0.0R
        '
        'txtEstadoSiat
        '
        Me.txtEstadoSiat.EsUnicoCampo = ""
        Me.txtEstadoSiat.EsUnicoCampoID = ""
        Me.txtEstadoSiat.EsUnicoID = 0
        Me.txtEstadoSiat.EsUnicoTabla = ""
        Me.txtEstadoSiat.Location = New System.Drawing.Point(328, 78)
        Me.txtEstadoSiat.Minimo = 0
        Me.txtEstadoSiat.Modificado = False
        Me.txtEstadoSiat.Name = "txtEstadoSiat"
        Me.txtEstadoSiat.Numerico_EsNumerico = False
        Me.txtEstadoSiat.Numerico_NumeroDecimales = 0
        Me.txtEstadoSiat.Numerico_SeparadorMiles = False
        Me.txtEstadoSiat.Obligatorio = False
        Me.txtEstadoSiat.ParametroID = 0
        Me.txtEstadoSiat.ReadOnly = True
        Me.txtEstadoSiat.Size = New System.Drawing.Size(87, 20)
        Me.txtEstadoSiat.TabIndex = 1000000059
        Me.txtEstadoSiat.ValorMaximo = 0.0R
        Me.txtEstadoSiat.ValorMinimo = 0.0R
        '
        'txtNro
        '
        Me.txtNro.EsUnicoCampo = ""
        Me.txtNro.EsUnicoCampoID = ""
        Me.txtNro.EsUnicoID = 0
        Me.txtNro.EsUnicoTabla = ""
        Me.txtNro.Location = New System.Drawing.Point(83, 25)
        Me.txtNro.Minimo = 0
        Me.txtNro.Modificado = False
        Me.txtNro.Name = "txtNro"
        Me.txtNro.Numerico_EsNumerico = False
        Me.txtNro.Numerico_NumeroDecimales = 0
        Me.txtNro.Numerico_SeparadorMiles = False
        Me.txtNro.Obligatorio = False
        Me.txtNro.ParametroID = 0
        Me.txtNro.ReadOnly = True
        Me.txtNro.Size = New System.Drawing.Size(146, 20)
        Me.txtNro.TabIndex = 1000000056
        Me.txtNro.ValorMaximo = 0.0R
        Me.txtNro.ValorMinimo = 0.0R
        '
        'txtCodigoCUFfactura
        '
        Me.txtCodigoCUFfactura.EsUnicoCampo = ""
        Me.txtCodigoCUFfactura.EsUnicoCampoID = ""
        Me.txtCodigoCUFfactura.EsUnicoID = 0
        Me.txtCodigoCUFfactura.EsUnicoTabla = ""
        Me.txtCodigoCUFfactura.Location = New System.Drawing.Point(328, 52)
        Me.txtCodigoCUFfactura.Minimo = 0
        Me.txtCodigoCUFfactura.Modificado = False
        Me.txtCodigoCUFfactura.Name = "txtCodigoCUFfactura"
        Me.txtCodigoCUFfactura.Numerico_EsNumerico = False
        Me.txtCodigoCUFfactura.Numerico_NumeroDecimales = 0
        Me.txtCodigoCUFfactura.Numerico_SeparadorMiles = False
        Me.txtCodigoCUFfactura.Obligatorio = False
        Me.txtCodigoCUFfactura.ParametroID = 0
        Me.txtCodigoCUFfactura.ReadOnly = True
        Me.txtCodigoCUFfactura.Size = New System.Drawing.Size(437, 20)
        Me.txtCodigoCUFfactura.TabIndex = 1000000053
        Me.txtCodigoCUFfactura.ValorMaximo = 0.0R
        Me.txtCodigoCUFfactura.ValorMinimo = 0.0R
        '
        'txtMonto
        '
        Me.txtMonto.EsUnicoCampo = ""
        Me.txtMonto.EsUnicoCampoID = ""
        Me.txtMonto.EsUnicoID = 0
        Me.txtMonto.EsUnicoTabla = ""
        Me.txtMonto.Location = New System.Drawing.Point(846, 335)
        Me.txtMonto.Minimo = 0
        Me.txtMonto.Modificado = False
        Me.txtMonto.Name = "txtMonto"
        Me.txtMonto.Numerico_EsNumerico = False
        Me.txtMonto.Numerico_NumeroDecimales = 0
        Me.txtMonto.Numerico_SeparadorMiles = False
        Me.txtMonto.Obligatorio = False
        Me.txtMonto.ParametroID = 0
        Me.txtMonto.ReadOnly = True
        Me.txtMonto.Size = New System.Drawing.Size(150, 20)
        Me.txtMonto.TabIndex = 1000000051
        Me.txtMonto.ValorMaximo = 0.0R
        Me.txtMonto.ValorMinimo = 0.0R
        '
        'txtNombre
        '
        Me.txtNombre.EsUnicoCampo = ""
        Me.txtNombre.EsUnicoCampoID = ""
        Me.txtNombre.EsUnicoID = 0
        Me.txtNombre.EsUnicoTabla = ""
        Me.txtNombre.Location = New System.Drawing.Point(328, 25)
        Me.txtNombre.Minimo = 0
        Me.txtNombre.Modificado = False
        Me.txtNombre.Name = "txtNombre"
        Me.txtNombre.Numerico_EsNumerico = False
        Me.txtNombre.Numerico_NumeroDecimales = 0
        Me.txtNombre.Numerico_SeparadorMiles = False
        Me.txtNombre.Obligatorio = False
        Me.txtNombre.ParametroID = 0
        Me.txtNombre.ReadOnly = True
        Me.txtNombre.Size = New System.Drawing.Size(437, 20)
        Me.txtNombre.TabIndex = 1000000048
        Me.txtNombre.ValorMaximo = 0.0R
        Me.txtNombre.ValorMinimo = 0.0R
        '
        'txtNit
        '
        Me.txtNit.EsUnicoCampo = ""
        Me.txtNit.EsUnicoCampoID = ""
        Me.txtNit.EsUnicoID = 0
        Me.txtNit.EsUnicoTabla = ""
        Me.txtNit.Location = New System.Drawing.Point(82, 49)
        Me.txtNit.Minimo = 0
        Me.txtNit.Modificado = False
        Me.txtNit.Name = "txtNit"
        Me.txtNit.Numerico_EsNumerico = False
        Me.txtNit.Numerico_NumeroDecimales = 0
        Me.txtNit.Numerico_SeparadorMiles = False
        Me.txtNit.Obligatorio = False
        Me.txtNit.ParametroID = 0
        Me.txtNit.ReadOnly = True
        Me.txtNit.Size = New System.Drawing.Size(146, 20)
        Me.txtNit.TabIndex = 1000000046
        Me.txtNit.ValorMaximo = 0.0R
        Me.txtNit.ValorMinimo = 0.0R
        '
        'butTest
        '
        Me.butTest.Location = New System.Drawing.Point(2, 2)
        Me.butTest.Name = "butTest"
        Me.butTest.Size = New System.Drawing.Size(37, 23)
        Me.butTest.TabIndex = 1000000066
        Me.butTest.Text = "Test"
        Me.butTest.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(445, 82)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(54, 13)
        Me.Label2.TabIndex = 1000000068
        Me.Label2.Text = "Correo:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtCorreo
        '
        Me.txtCorreo.EsUnicoCampo = ""
        Me.txtCorreo.EsUnicoCampoID = ""
        Me.txtCorreo.EsUnicoID = 0
        Me.txtCorreo.EsUnicoTabla = ""
        Me.txtCorreo.Location = New System.Drawing.Point(499, 79)
        Me.txtCorreo.Minimo = 0
        Me.txtCorreo.Modificado = False
        Me.txtCorreo.Name = "txtCorreo"
        Me.txtCorreo.Numerico_EsNumerico = False
        Me.txtCorreo.Numerico_NumeroDecimales = 0
        Me.txtCorreo.Numerico_SeparadorMiles = False
        Me.txtCorreo.Obligatorio = False
        Me.txtCorreo.ParametroID = 0
        Me.txtCorreo.Size = New System.Drawing.Size(266, 20)
        Me.txtCorreo.TabIndex = 1000000067
        Me.txtCorreo.ValorMaximo = 0.0R
        Me.txtCorreo.ValorMinimo = 0.0R
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(802, 24)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(38, 13)
        Me.Label7.TabIndex = 1000000070
        Me.Label7.Text = "Dscto:"
        '
        'txtDescuento
        '
        Me.txtDescuento.EsUnicoCampo = ""
        Me.txtDescuento.EsUnicoCampoID = ""
        Me.txtDescuento.EsUnicoID = 0
        Me.txtDescuento.EsUnicoTabla = ""
        Me.txtDescuento.Location = New System.Drawing.Point(846, 21)
        Me.txtDescuento.Minimo = 0
        Me.txtDescuento.Modificado = False
        Me.txtDescuento.Name = "txtDescuento"
        Me.txtDescuento.Numerico_EsNumerico = False
        Me.txtDescuento.Numerico_NumeroDecimales = 0
        Me.txtDescuento.Numerico_SeparadorMiles = False
        Me.txtDescuento.Obligatorio = False
        Me.txtDescuento.ParametroID = 0
        Me.txtDescuento.ReadOnly = True
        Me.txtDescuento.Size = New System.Drawing.Size(150, 20)
        Me.txtDescuento.TabIndex = 1000000069
        Me.txtDescuento.ValorMaximo = 0.0R
        Me.txtDescuento.ValorMinimo = 0.0R
        '
        'frmNotaDebitoCredito
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1008, 632)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txtDescuento)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtCorreo)
        Me.Controls.Add(Me.butTest)
        Me.Controls.Add(Me.butclose)
        Me.Controls.Add(Me.butEmitir)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtTotal2)
        Me.Controls.Add(Me.dgvItemsDebito)
        Me.Controls.Add(Me.dgvDetalleOriginal)
        Me.Controls.Add(Me.txtEstadoSiat)
        Me.Controls.Add(Me.lblEstado)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.txtNro)
        Me.Controls.Add(Me.dtpFechaFactura)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtCodigoCUFfactura)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtMonto)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtNombre)
        Me.Controls.Add(Me.lblNit)
        Me.Controls.Add(Me.txtNit)
        Me.Name = "frmNotaDebitoCredito"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Nota Debito Credito"
        CType(Me.dgvDetalleOriginal, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvItemsDebito, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtNro As ControlConsumo.CuadroDeTexto
    Friend WithEvents dtpFechaFactura As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtCodigoCUFfactura As ControlConsumo.CuadroDeTexto
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtMonto As ControlConsumo.CuadroDeTexto
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtNombre As ControlConsumo.CuadroDeTexto
    Friend WithEvents lblNit As System.Windows.Forms.Label
    Friend WithEvents txtNit As ControlConsumo.CuadroDeTexto
    Friend WithEvents txtEstadoSiat As ControlConsumo.CuadroDeTexto
    Friend WithEvents lblEstado As System.Windows.Forms.Label
    Friend WithEvents dgvDetalleOriginal As System.Windows.Forms.DataGridView
    Friend WithEvents dgvItemsDebito As System.Windows.Forms.DataGridView
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtTotal2 As ControlConsumo.CuadroDeTexto
    Friend WithEvents butEmitir As System.Windows.Forms.Button
    Friend WithEvents butclose As System.Windows.Forms.Button
    Friend WithEvents butTest As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtCorreo As ControlConsumo.CuadroDeTexto
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtDescuento As ControlConsumo.CuadroDeTexto
End Class
