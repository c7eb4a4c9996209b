<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAnularFactura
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAnularFactura))
        Me.butBuscar = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblNit = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.butAnula = New System.Windows.Forms.Button
        Me.Button3 = New System.Windows.Forms.Button
        Me.chbAnulada = New System.Windows.Forms.CheckBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.dtpFechaAnulacion = New System.Windows.Forms.DateTimePicker
        Me.Label10 = New System.Windows.Forms.Label
        Me.btnNombre = New System.Windows.Forms.Button
        Me.ButEdit = New System.Windows.Forms.Button
        Me.dtpFecha = New System.Windows.Forms.DateTimePicker
        Me.chbBorrarItems = New System.Windows.Forms.CheckBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.rbAnuladaDevuelta = New System.Windows.Forms.RadioButton
        Me.rbAnuladaDatosincorrectos = New System.Windows.Forms.RadioButton
        Me.rbAnuladaMalEmitiado = New System.Windows.Forms.RadioButton
        Me.txtObersvacion = New ControlConsumo.CuadroDeTexto
        Me.cboPersonal = New ControlConsumo.ComboSYBEMEX
        Me.butDigital = New System.Windows.Forms.Button
        Me.rbFactura = New System.Windows.Forms.RadioButton
        Me.rbCuentas = New System.Windows.Forms.RadioButton
        Me.rbFactVisitaID = New System.Windows.Forms.RadioButton
        Me.Label11 = New System.Windows.Forms.Label
        Me.butDeshacerPago = New System.Windows.Forms.Button
        Me.lblEstado = New System.Windows.Forms.Label
        Me.butAddContingencia = New System.Windows.Forms.Button
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.butAnularXcuf = New System.Windows.Forms.Button
        Me.butVerWeb = New System.Windows.Forms.Button
        Me.butReimprimirCuenta = New System.Windows.Forms.Button
        Me.butEstado = New System.Windows.Forms.Button
        Me.butFactura = New System.Windows.Forms.Button
        Me.txtEstadoSiat = New ControlConsumo.CuadroDeTexto
        Me.txtNro = New ControlConsumo.CuadroDeTexto
        Me.txtCodigo = New ControlConsumo.CuadroDeTexto
        Me.txtMonto = New ControlConsumo.CuadroDeTexto
        Me.txtNombre = New ControlConsumo.CuadroDeTexto
        Me.txtNit = New ControlConsumo.CuadroDeTexto
        Me.txtBuscarNumero = New ControlConsumo.CuadroDeTexto
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'butBuscar
        '
        Me.butBuscar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butBuscar.Location = New System.Drawing.Point(193, 34)
        Me.butBuscar.Name = "butBuscar"
        Me.butBuscar.Size = New System.Drawing.Size(84, 26)
        Me.butBuscar.TabIndex = 0
        Me.butBuscar.Text = "Buscar"
        Me.butBuscar.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(23, 40)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(74, 15)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Nro. Factura"
        '
        'lblNit
        '
        Me.lblNit.Location = New System.Drawing.Point(45, 124)
        Me.lblNit.Name = "lblNit"
        Me.lblNit.Size = New System.Drawing.Size(54, 13)
        Me.lblNit.TabIndex = 4
        Me.lblNit.Text = "NIT:"
        Me.lblNit.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(52, 151)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(47, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Nombre:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(59, 175)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(40, 13)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Fecha:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(59, 202)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(40, 13)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "Monto:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(56, 228)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(43, 13)
        Me.Label6.TabIndex = 12
        Me.Label6.Text = "Codigo:"
        '
        'butAnula
        '
        Me.butAnula.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butAnula.Location = New System.Drawing.Point(103, 452)
        Me.butAnula.Name = "butAnula"
        Me.butAnula.Size = New System.Drawing.Size(75, 40)
        Me.butAnula.TabIndex = 13
        Me.butAnula.Text = "Anular"
        Me.butAnula.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.Location = New System.Drawing.Point(199, 452)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(75, 40)
        Me.Button3.TabIndex = 14
        Me.Button3.Text = "Salir"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'chbAnulada
        '
        Me.chbAnulada.AutoSize = True
        Me.chbAnulada.Enabled = False
        Me.chbAnulada.Location = New System.Drawing.Point(102, 254)
        Me.chbAnulada.Name = "chbAnulada"
        Me.chbAnulada.Size = New System.Drawing.Size(15, 14)
        Me.chbAnulada.TabIndex = 15
        Me.chbAnulada.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(49, 254)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(49, 13)
        Me.Label7.TabIndex = 16
        Me.Label7.Text = "Anulada:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(25, 98)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(70, 13)
        Me.Label8.TabIndex = 19
        Me.Label8.Text = "Observacion:"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(6, 47)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(90, 13)
        Me.Label9.TabIndex = 21
        Me.Label9.Text = "Fecha Anulacion:"
        '
        'dtpFechaAnulacion
        '
        Me.dtpFechaAnulacion.Checked = False
        Me.dtpFechaAnulacion.CustomFormat = "dd/MM/yyyy   HH:mm"
        Me.dtpFechaAnulacion.Enabled = False
        Me.dtpFechaAnulacion.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpFechaAnulacion.Location = New System.Drawing.Point(101, 43)
        Me.dtpFechaAnulacion.Name = "dtpFechaAnulacion"
        Me.dtpFechaAnulacion.ShowCheckBox = True
        Me.dtpFechaAnulacion.Size = New System.Drawing.Size(161, 20)
        Me.dtpFechaAnulacion.TabIndex = 41
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(45, 73)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(51, 13)
        Me.Label10.TabIndex = 43
        Me.Label10.Text = "Personal:"
        '
        'btnNombre
        '
        Me.btnNombre.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnNombre.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNombre.ForeColor = System.Drawing.Color.Black
        Me.btnNombre.Location = New System.Drawing.Point(284, 34)
        Me.btnNombre.Name = "btnNombre"
        Me.btnNombre.Size = New System.Drawing.Size(47, 26)
        Me.btnNombre.TabIndex = 1000000035
        Me.btnNombre.Text = "..."
        Me.btnNombre.UseVisualStyleBackColor = True
        '
        'ButEdit
        '
        Me.ButEdit.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButEdit.Location = New System.Drawing.Point(296, 452)
        Me.ButEdit.Name = "ButEdit"
        Me.ButEdit.Size = New System.Drawing.Size(68, 40)
        Me.ButEdit.TabIndex = 1000000036
        Me.ButEdit.Text = "Editar"
        Me.ButEdit.UseVisualStyleBackColor = True
        Me.ButEdit.Visible = False
        '
        'dtpFecha
        '
        Me.dtpFecha.Checked = False
        Me.dtpFecha.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.dtpFecha.CustomFormat = "dd/MM/yyyy HH:mm:ss"
        Me.dtpFecha.Enabled = False
        Me.dtpFecha.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpFecha.Location = New System.Drawing.Point(102, 172)
        Me.dtpFecha.Name = "dtpFecha"
        Me.dtpFecha.Size = New System.Drawing.Size(228, 20)
        Me.dtpFecha.TabIndex = 1000000037
        '
        'chbBorrarItems
        '
        Me.chbBorrarItems.AutoSize = True
        Me.chbBorrarItems.Checked = True
        Me.chbBorrarItems.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chbBorrarItems.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chbBorrarItems.Location = New System.Drawing.Point(200, 255)
        Me.chbBorrarItems.Name = "chbBorrarItems"
        Me.chbBorrarItems.Size = New System.Drawing.Size(188, 17)
        Me.chbBorrarItems.TabIndex = 17
        Me.chbBorrarItems.Text = "Borrar los items de la cuenta"
        Me.chbBorrarItems.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.rbAnuladaDevuelta)
        Me.GroupBox1.Controls.Add(Me.rbAnuladaDatosincorrectos)
        Me.GroupBox1.Controls.Add(Me.rbAnuladaMalEmitiado)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.txtObersvacion)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.dtpFechaAnulacion)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.cboPersonal)
        Me.GroupBox1.Location = New System.Drawing.Point(35, 276)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(328, 159)
        Me.GroupBox1.TabIndex = 1000000039
        Me.GroupBox1.TabStop = False
        '
        'rbAnuladaDevuelta
        '
        Me.rbAnuladaDevuelta.AutoSize = True
        Me.rbAnuladaDevuelta.Location = New System.Drawing.Point(215, 17)
        Me.rbAnuladaDevuelta.Name = "rbAnuladaDevuelta"
        Me.rbAnuladaDevuelta.Size = New System.Drawing.Size(105, 17)
        Me.rbAnuladaDevuelta.TabIndex = 1000000044
        Me.rbAnuladaDevuelta.Text = "Factura devuelta"
        Me.rbAnuladaDevuelta.UseVisualStyleBackColor = True
        '
        'rbAnuladaDatosincorrectos
        '
        Me.rbAnuladaDatosincorrectos.AutoSize = True
        Me.rbAnuladaDatosincorrectos.Location = New System.Drawing.Point(101, 17)
        Me.rbAnuladaDatosincorrectos.Name = "rbAnuladaDatosincorrectos"
        Me.rbAnuladaDatosincorrectos.Size = New System.Drawing.Size(108, 17)
        Me.rbAnuladaDatosincorrectos.TabIndex = 1000000043
        Me.rbAnuladaDatosincorrectos.Text = "Datos incorrectos"
        Me.rbAnuladaDatosincorrectos.UseVisualStyleBackColor = True
        '
        'rbAnuladaMalEmitiado
        '
        Me.rbAnuladaMalEmitiado.AutoSize = True
        Me.rbAnuladaMalEmitiado.Checked = True
        Me.rbAnuladaMalEmitiado.Location = New System.Drawing.Point(18, 17)
        Me.rbAnuladaMalEmitiado.Name = "rbAnuladaMalEmitiado"
        Me.rbAnuladaMalEmitiado.Size = New System.Drawing.Size(78, 17)
        Me.rbAnuladaMalEmitiado.TabIndex = 1000000042
        Me.rbAnuladaMalEmitiado.TabStop = True
        Me.rbAnuladaMalEmitiado.Text = "Mal emitida"
        Me.rbAnuladaMalEmitiado.UseVisualStyleBackColor = True
        '
        'txtObersvacion
        '
        Me.txtObersvacion.EsUnicoCampo = ""
        Me.txtObersvacion.EsUnicoCampoID = ""
        Me.txtObersvacion.EsUnicoID = 0
        Me.txtObersvacion.EsUnicoTabla = ""
        Me.txtObersvacion.Location = New System.Drawing.Point(101, 95)
        Me.txtObersvacion.MaxLength = 200
        Me.txtObersvacion.Minimo = 0
        Me.txtObersvacion.Modificado = False
        Me.txtObersvacion.Multiline = True
        Me.txtObersvacion.Name = "txtObersvacion"
        Me.txtObersvacion.Numerico_EsNumerico = False
        Me.txtObersvacion.Numerico_NumeroDecimales = 0
        Me.txtObersvacion.Numerico_SeparadorMiles = False
        Me.txtObersvacion.Obligatorio = False
        Me.txtObersvacion.ParametroID = 0
        Me.txtObersvacion.Size = New System.Drawing.Size(221, 53)
        Me.txtObersvacion.TabIndex = 18
        Me.txtObersvacion.ValorMaximo = 0
        Me.txtObersvacion.ValorMinimo = 0
        '
        'cboPersonal
        '
        Me.cboPersonal.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboPersonal.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboPersonal.Enabled = False
        Me.cboPersonal.FormattingEnabled = True
        Me.cboPersonal.Location = New System.Drawing.Point(101, 68)
        Me.cboPersonal.Margin = New System.Windows.Forms.Padding(2)
        Me.cboPersonal.Name = "cboPersonal"
        Me.cboPersonal.Size = New System.Drawing.Size(163, 21)
        Me.cboPersonal.TabIndex = 1000000034
        '
        'butDigital
        '
        Me.butDigital.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butDigital.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.butDigital.Location = New System.Drawing.Point(54, 399)
        Me.butDigital.Name = "butDigital"
        Me.butDigital.Size = New System.Drawing.Size(67, 36)
        Me.butDigital.TabIndex = 1000000040
        Me.butDigital.Text = "Reimprimir Digital"
        Me.butDigital.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.butDigital.UseVisualStyleBackColor = True
        '
        'rbFactura
        '
        Me.rbFactura.AutoSize = True
        Me.rbFactura.Checked = True
        Me.rbFactura.Location = New System.Drawing.Point(30, 12)
        Me.rbFactura.Name = "rbFactura"
        Me.rbFactura.Size = New System.Drawing.Size(81, 17)
        Me.rbFactura.TabIndex = 1000000041
        Me.rbFactura.TabStop = True
        Me.rbFactura.Text = "Nro Factura"
        Me.rbFactura.UseVisualStyleBackColor = True
        '
        'rbCuentas
        '
        Me.rbCuentas.AutoSize = True
        Me.rbCuentas.Location = New System.Drawing.Point(276, 12)
        Me.rbCuentas.Name = "rbCuentas"
        Me.rbCuentas.Size = New System.Drawing.Size(128, 17)
        Me.rbCuentas.TabIndex = 1000000042
        Me.rbCuentas.Text = "Cuenta Completa x ID"
        Me.rbCuentas.UseVisualStyleBackColor = True
        '
        'rbFactVisitaID
        '
        Me.rbFactVisitaID.AutoSize = True
        Me.rbFactVisitaID.Location = New System.Drawing.Point(111, 11)
        Me.rbFactVisitaID.Name = "rbFactVisitaID"
        Me.rbFactVisitaID.Size = New System.Drawing.Size(130, 17)
        Me.rbFactVisitaID.TabIndex = 1000000043
        Me.rbFactVisitaID.Text = "Factura por Cuenta ID"
        Me.rbFactVisitaID.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(45, 99)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(54, 13)
        Me.Label11.TabIndex = 1000000045
        Me.Label11.Text = "Factura:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'butDeshacerPago
        '
        Me.butDeshacerPago.Location = New System.Drawing.Point(337, 33)
        Me.butDeshacerPago.Name = "butDeshacerPago"
        Me.butDeshacerPago.Size = New System.Drawing.Size(75, 36)
        Me.butDeshacerPago.TabIndex = 1000000046
        Me.butDeshacerPago.Text = "Deshacer Pago"
        Me.butDeshacerPago.UseVisualStyleBackColor = True
        Me.butDeshacerPago.Visible = False
        '
        'lblEstado
        '
        Me.lblEstado.Location = New System.Drawing.Point(25, 72)
        Me.lblEstado.Name = "lblEstado"
        Me.lblEstado.Size = New System.Drawing.Size(74, 13)
        Me.lblEstado.TabIndex = 1000000047
        Me.lblEstado.Text = "Estado SIAT:"
        Me.lblEstado.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'butAddContingencia
        '
        Me.butAddContingencia.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butAddContingencia.Location = New System.Drawing.Point(369, 433)
        Me.butAddContingencia.Name = "butAddContingencia"
        Me.butAddContingencia.Size = New System.Drawing.Size(65, 40)
        Me.butAddContingencia.TabIndex = 1000000050
        Me.butAddContingencia.Text = "# Contingencia"
        Me.butAddContingencia.UseVisualStyleBackColor = True
        Me.butAddContingencia.Visible = False
        '
        'butAnularXcuf
        '
        Me.butAnularXcuf.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.butAnularXcuf.Location = New System.Drawing.Point(368, 478)
        Me.butAnularXcuf.Name = "butAnularXcuf"
        Me.butAnularXcuf.Size = New System.Drawing.Size(65, 37)
        Me.butAnularXcuf.TabIndex = 1000000051
        Me.butAnularXcuf.Text = "Anular x CUF"
        Me.butAnularXcuf.UseVisualStyleBackColor = True
        Me.butAnularXcuf.Visible = False
        '
        'butVerWeb
        '
        Me.butVerWeb.BackgroundImage = My.Resources.Resources.Web
        Me.butVerWeb.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.butVerWeb.Location = New System.Drawing.Point(227, 64)
        Me.butVerWeb.Name = "butVerWeb"
        Me.butVerWeb.Size = New System.Drawing.Size(29, 28)
        Me.butVerWeb.TabIndex = 1000000053
        Me.butVerWeb.UseVisualStyleBackColor = True
        '
        'butReimprimirCuenta
        '
        Me.butReimprimirCuenta.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butReimprimirCuenta.BackgroundImage = CType(resources.GetObject("butReimprimirCuenta.BackgroundImage"), System.Drawing.Image)
        Me.butReimprimirCuenta.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.butReimprimirCuenta.Location = New System.Drawing.Point(347, 73)
        Me.butReimprimirCuenta.Name = "butReimprimirCuenta"
        Me.butReimprimirCuenta.Size = New System.Drawing.Size(55, 66)
        Me.butReimprimirCuenta.TabIndex = 1000000052
        Me.butReimprimirCuenta.Text = "Cuenta"
        Me.butReimprimirCuenta.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.butReimprimirCuenta.UseVisualStyleBackColor = True
        Me.butReimprimirCuenta.Visible = False
        '
        'butEstado
        '
        Me.butEstado.BackgroundImage = My.Resources.Resources.search_icon
        Me.butEstado.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.butEstado.Location = New System.Drawing.Point(192, 65)
        Me.butEstado.Name = "butEstado"
        Me.butEstado.Size = New System.Drawing.Size(29, 28)
        Me.butEstado.TabIndex = 1000000049
        Me.butEstado.UseVisualStyleBackColor = True
        '
        'butFactura
        '
        Me.butFactura.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butFactura.BackgroundImage = CType(resources.GetObject("butFactura.BackgroundImage"), System.Drawing.Image)
        Me.butFactura.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.butFactura.Location = New System.Drawing.Point(25, 441)
        Me.butFactura.Name = "butFactura"
        Me.butFactura.Size = New System.Drawing.Size(67, 66)
        Me.butFactura.TabIndex = 1000000038
        Me.butFactura.Text = "Reimprimir"
        Me.butFactura.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.butFactura.UseVisualStyleBackColor = True
        '
        'txtEstadoSiat
        '
        Me.txtEstadoSiat.EsUnicoCampo = ""
        Me.txtEstadoSiat.EsUnicoCampoID = ""
        Me.txtEstadoSiat.EsUnicoID = 0
        Me.txtEstadoSiat.EsUnicoTabla = ""
        Me.txtEstadoSiat.Location = New System.Drawing.Point(100, 69)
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
        Me.txtEstadoSiat.TabIndex = 1000000048
        Me.txtEstadoSiat.ValorMaximo = 0
        Me.txtEstadoSiat.ValorMinimo = 0
        '
        'txtNro
        '
        Me.txtNro.EsUnicoCampo = ""
        Me.txtNro.EsUnicoCampoID = ""
        Me.txtNro.EsUnicoID = 0
        Me.txtNro.EsUnicoTabla = ""
        Me.txtNro.Location = New System.Drawing.Point(101, 96)
        Me.txtNro.Minimo = 0
        Me.txtNro.Modificado = False
        Me.txtNro.Name = "txtNro"
        Me.txtNro.Numerico_EsNumerico = False
        Me.txtNro.Numerico_NumeroDecimales = 0
        Me.txtNro.Numerico_SeparadorMiles = False
        Me.txtNro.Obligatorio = False
        Me.txtNro.ParametroID = 0
        Me.txtNro.ReadOnly = True
        Me.txtNro.Size = New System.Drawing.Size(230, 20)
        Me.txtNro.TabIndex = 1000000044
        Me.txtNro.ValorMaximo = 0
        Me.txtNro.ValorMinimo = 0
        '
        'txtCodigo
        '
        Me.txtCodigo.EsUnicoCampo = ""
        Me.txtCodigo.EsUnicoCampoID = ""
        Me.txtCodigo.EsUnicoID = 0
        Me.txtCodigo.EsUnicoTabla = ""
        Me.txtCodigo.Location = New System.Drawing.Point(100, 224)
        Me.txtCodigo.Minimo = 0
        Me.txtCodigo.Modificado = False
        Me.txtCodigo.Name = "txtCodigo"
        Me.txtCodigo.Numerico_EsNumerico = False
        Me.txtCodigo.Numerico_NumeroDecimales = 0
        Me.txtCodigo.Numerico_SeparadorMiles = False
        Me.txtCodigo.Obligatorio = False
        Me.txtCodigo.ParametroID = 0
        Me.txtCodigo.ReadOnly = True
        Me.txtCodigo.Size = New System.Drawing.Size(230, 20)
        Me.txtCodigo.TabIndex = 11
        Me.txtCodigo.ValorMaximo = 0
        Me.txtCodigo.ValorMinimo = 0
        '
        'txtMonto
        '
        Me.txtMonto.EsUnicoCampo = ""
        Me.txtMonto.EsUnicoCampoID = ""
        Me.txtMonto.EsUnicoID = 0
        Me.txtMonto.EsUnicoTabla = ""
        Me.txtMonto.Location = New System.Drawing.Point(100, 198)
        Me.txtMonto.Minimo = 0
        Me.txtMonto.Modificado = False
        Me.txtMonto.Name = "txtMonto"
        Me.txtMonto.Numerico_EsNumerico = False
        Me.txtMonto.Numerico_NumeroDecimales = 0
        Me.txtMonto.Numerico_SeparadorMiles = False
        Me.txtMonto.Obligatorio = False
        Me.txtMonto.ParametroID = 0
        Me.txtMonto.ReadOnly = True
        Me.txtMonto.Size = New System.Drawing.Size(230, 20)
        Me.txtMonto.TabIndex = 9
        Me.txtMonto.ValorMaximo = 0
        Me.txtMonto.ValorMinimo = 0
        '
        'txtNombre
        '
        Me.txtNombre.EsUnicoCampo = ""
        Me.txtNombre.EsUnicoCampoID = ""
        Me.txtNombre.EsUnicoID = 0
        Me.txtNombre.EsUnicoTabla = ""
        Me.txtNombre.Location = New System.Drawing.Point(100, 146)
        Me.txtNombre.Minimo = 0
        Me.txtNombre.Modificado = False
        Me.txtNombre.Name = "txtNombre"
        Me.txtNombre.Numerico_EsNumerico = False
        Me.txtNombre.Numerico_NumeroDecimales = 0
        Me.txtNombre.Numerico_SeparadorMiles = False
        Me.txtNombre.Obligatorio = False
        Me.txtNombre.ParametroID = 0
        Me.txtNombre.ReadOnly = True
        Me.txtNombre.Size = New System.Drawing.Size(230, 20)
        Me.txtNombre.TabIndex = 5
        Me.txtNombre.ValorMaximo = 0
        Me.txtNombre.ValorMinimo = 0
        '
        'txtNit
        '
        Me.txtNit.EsUnicoCampo = ""
        Me.txtNit.EsUnicoCampoID = ""
        Me.txtNit.EsUnicoID = 0
        Me.txtNit.EsUnicoTabla = ""
        Me.txtNit.Location = New System.Drawing.Point(100, 120)
        Me.txtNit.Minimo = 0
        Me.txtNit.Modificado = False
        Me.txtNit.Name = "txtNit"
        Me.txtNit.Numerico_EsNumerico = False
        Me.txtNit.Numerico_NumeroDecimales = 0
        Me.txtNit.Numerico_SeparadorMiles = False
        Me.txtNit.Obligatorio = False
        Me.txtNit.ParametroID = 0
        Me.txtNit.ReadOnly = True
        Me.txtNit.Size = New System.Drawing.Size(230, 20)
        Me.txtNit.TabIndex = 3
        Me.txtNit.ValorMaximo = 0
        Me.txtNit.ValorMinimo = 0
        '
        'txtBuscarNumero
        '
        Me.txtBuscarNumero.EsUnicoCampo = ""
        Me.txtBuscarNumero.EsUnicoCampoID = ""
        Me.txtBuscarNumero.EsUnicoID = 0
        Me.txtBuscarNumero.EsUnicoTabla = ""
        Me.txtBuscarNumero.Location = New System.Drawing.Point(100, 38)
        Me.txtBuscarNumero.Minimo = 0
        Me.txtBuscarNumero.Modificado = False
        Me.txtBuscarNumero.Name = "txtBuscarNumero"
        Me.txtBuscarNumero.Numerico_EsNumerico = True
        Me.txtBuscarNumero.Numerico_NumeroDecimales = 0
        Me.txtBuscarNumero.Numerico_SeparadorMiles = False
        Me.txtBuscarNumero.Obligatorio = False
        Me.txtBuscarNumero.ParametroID = 0
        Me.txtBuscarNumero.Size = New System.Drawing.Size(87, 20)
        Me.txtBuscarNumero.TabIndex = 1
        Me.txtBuscarNumero.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtBuscarNumero.ValorMaximo = 0
        Me.txtBuscarNumero.ValorMinimo = 0
        '
        'frmAnularFactura
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(445, 520)
        Me.Controls.Add(Me.butVerWeb)
        Me.Controls.Add(Me.butReimprimirCuenta)
        Me.Controls.Add(Me.butAnularXcuf)
        Me.Controls.Add(Me.butAddContingencia)
        Me.Controls.Add(Me.butEstado)
        Me.Controls.Add(Me.txtEstadoSiat)
        Me.Controls.Add(Me.lblEstado)
        Me.Controls.Add(Me.butDeshacerPago)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.txtNro)
        Me.Controls.Add(Me.rbFactVisitaID)
        Me.Controls.Add(Me.butAnula)
        Me.Controls.Add(Me.rbCuentas)
        Me.Controls.Add(Me.rbFactura)
        Me.Controls.Add(Me.butDigital)
        Me.Controls.Add(Me.butFactura)
        Me.Controls.Add(Me.ButEdit)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.dtpFecha)
        Me.Controls.Add(Me.btnNombre)
        Me.Controls.Add(Me.chbBorrarItems)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.chbAnulada)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtCodigo)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtMonto)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtNombre)
        Me.Controls.Add(Me.lblNit)
        Me.Controls.Add(Me.txtNit)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtBuscarNumero)
        Me.Controls.Add(Me.butBuscar)
        Me.Name = "frmAnularFactura"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Anular Facturas"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents butBuscar As System.Windows.Forms.Button
    Friend WithEvents txtBuscarNumero As ControlConsumo.CuadroDeTexto
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblNit As System.Windows.Forms.Label
    Friend WithEvents txtNit As ControlConsumo.CuadroDeTexto
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtNombre As ControlConsumo.CuadroDeTexto
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtMonto As ControlConsumo.CuadroDeTexto
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtCodigo As ControlConsumo.CuadroDeTexto
    Friend WithEvents butAnula As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents chbAnulada As System.Windows.Forms.CheckBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtObersvacion As ControlConsumo.CuadroDeTexto
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents dtpFechaAnulacion As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents cboPersonal As ControlConsumo.ComboSYBEMEX
    Friend WithEvents btnNombre As System.Windows.Forms.Button
    Friend WithEvents ButEdit As System.Windows.Forms.Button
    Friend WithEvents dtpFecha As System.Windows.Forms.DateTimePicker
    Friend WithEvents butFactura As System.Windows.Forms.Button
    Friend WithEvents chbBorrarItems As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents butDigital As System.Windows.Forms.Button
    Friend WithEvents rbFactura As System.Windows.Forms.RadioButton
    Friend WithEvents rbCuentas As System.Windows.Forms.RadioButton
    Friend WithEvents rbFactVisitaID As System.Windows.Forms.RadioButton
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtNro As ControlConsumo.CuadroDeTexto
    Friend WithEvents butDeshacerPago As System.Windows.Forms.Button
    Friend WithEvents rbAnuladaDevuelta As System.Windows.Forms.RadioButton
    Friend WithEvents rbAnuladaDatosincorrectos As System.Windows.Forms.RadioButton
    Friend WithEvents rbAnuladaMalEmitiado As System.Windows.Forms.RadioButton
    Friend WithEvents lblEstado As System.Windows.Forms.Label
    Friend WithEvents txtEstadoSiat As ControlConsumo.CuadroDeTexto
    Friend WithEvents butEstado As System.Windows.Forms.Button
    Friend WithEvents butAddContingencia As System.Windows.Forms.Button
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents butAnularXcuf As System.Windows.Forms.Button
    Friend WithEvents butReimprimirCuenta As System.Windows.Forms.Button
    Friend WithEvents butVerWeb As System.Windows.Forms.Button
End Class
