Partial Class frmPagoParcial
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPagoParcial))
        Me.lblApellido = New System.Windows.Forms.Label()
        Me.txtDescripcion = New System.Windows.Forms.TextBox()
        Me.lblMesa = New System.Windows.Forms.Label()
        Me.txtMesa = New System.Windows.Forms.TextBox()
        Me.dgvDetalle = New System.Windows.Forms.DataGridView()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.dgvCuenta = New System.Windows.Forms.DataGridView()
        Me.butFactura = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.butPagoTotal = New System.Windows.Forms.Button()
        Me.txtTotal = New System.Windows.Forms.TextBox()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.butDescuento = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.chbTodo = New System.Windows.Forms.CheckBox()
        Me.butPagoParcial = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtMontoTotal = New System.Windows.Forms.TextBox()
        Me.txtTotalParcial = New System.Windows.Forms.TextBox()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.chb10Porcent = New System.Windows.Forms.CheckBox()
        Me.lblDscto = New System.Windows.Forms.Label()
        Me.lblDsctoProcentaje = New System.Windows.Forms.Label()
        Me.butAplicarDscto = New System.Windows.Forms.Button()
        Me.butAbrirCaja = New System.Windows.Forms.Button()
        Me.butImprimirCuenta = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtTipoCambio = New System.Windows.Forms.TextBox()
        Me.txtCliente = New System.Windows.Forms.TextBox()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.cboCuentas = New System.Windows.Forms.ComboBox()
        Me.txtDescuento = New ControlConsumo.CuadroDeTexto()
        Me.PagoCuadroDeTexto = New ControlConsumo.CuadroDeTexto()
        Me.CambioCuadroDeTexto = New ControlConsumo.CuadroDeTexto()
        CType(Me.dgvDetalle, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.dgvCuenta, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblApellido
        '
        Me.lblApellido.AutoSize = True
        Me.lblApellido.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblApellido.Location = New System.Drawing.Point(347, 39)
        Me.lblApellido.Name = "lblApellido"
        Me.lblApellido.Size = New System.Drawing.Size(79, 16)
        Me.lblApellido.TabIndex = 52
        Me.lblApellido.Text = "Descripcion"
        '
        'txtDescripcion
        '
        Me.txtDescripcion.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDescripcion.Location = New System.Drawing.Point(350, 57)
        Me.txtDescripcion.Name = "txtDescripcion"
        Me.txtDescripcion.ReadOnly = True
        Me.txtDescripcion.Size = New System.Drawing.Size(252, 29)
        Me.txtDescripcion.TabIndex = 51
        '
        'lblMesa
        '
        Me.lblMesa.AutoSize = True
        Me.lblMesa.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMesa.Location = New System.Drawing.Point(93, 37)
        Me.lblMesa.Name = "lblMesa"
        Me.lblMesa.Size = New System.Drawing.Size(41, 16)
        Me.lblMesa.TabIndex = 50
        Me.lblMesa.Text = "Mesa"
        '
        'txtMesa
        '
        Me.txtMesa.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMesa.Location = New System.Drawing.Point(87, 58)
        Me.txtMesa.Name = "txtMesa"
        Me.txtMesa.ReadOnly = True
        Me.txtMesa.Size = New System.Drawing.Size(239, 29)
        Me.txtMesa.TabIndex = 49
        '
        'dgvDetalle
        '
        Me.dgvDetalle.AllowUserToAddRows = False
        Me.dgvDetalle.AllowUserToDeleteRows = False
        Me.dgvDetalle.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.dgvDetalle.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.dgvDetalle.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvDetalle.Location = New System.Drawing.Point(3, 5)
        Me.dgvDetalle.Name = "dgvDetalle"
        Me.dgvDetalle.RowHeadersVisible = False
        Me.dgvDetalle.RowTemplate.Height = 35
        Me.dgvDetalle.Size = New System.Drawing.Size(1006, 324)
        Me.dgvDetalle.TabIndex = 3
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.ImageList = Me.ImageList1
        Me.TabControl1.Location = New System.Drawing.Point(7, 105)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1023, 437)
        Me.TabControl1.TabIndex = 54
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.TabPage1.Controls.Add(Me.dgvCuenta)
        Me.TabPage1.Controls.Add(Me.butFactura)
        Me.TabPage1.Controls.Add(Me.Label4)
        Me.TabPage1.Controls.Add(Me.butPagoTotal)
        Me.TabPage1.Controls.Add(Me.txtTotal)
        Me.TabPage1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabPage1.Location = New System.Drawing.Point(4, 47)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(1015, 386)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Cuenta"
        '
        'dgvCuenta
        '
        Me.dgvCuenta.AllowUserToAddRows = False
        Me.dgvCuenta.AllowUserToDeleteRows = False
        Me.dgvCuenta.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.dgvCuenta.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.dgvCuenta.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvCuenta.Location = New System.Drawing.Point(5, 4)
        Me.dgvCuenta.Name = "dgvCuenta"
        Me.dgvCuenta.ReadOnly = True
        Me.dgvCuenta.RowHeadersVisible = False
        Me.dgvCuenta.RowTemplate.Height = 35
        Me.dgvCuenta.Size = New System.Drawing.Size(1006, 335)
        Me.dgvCuenta.TabIndex = 4
        Me.dgvCuenta.Visible = False
        '
        'butFactura
        '
        Me.butFactura.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butFactura.Location = New System.Drawing.Point(495, 345)
        Me.butFactura.Name = "butFactura"
        Me.butFactura.Size = New System.Drawing.Size(130, 34)
        Me.butFactura.TabIndex = 57
        Me.butFactura.Text = "Solo Factura"
        Me.butFactura.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(656, 356)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(63, 16)
        Me.Label4.TabIndex = 56
        Me.Label4.Text = "Pagando"
        '
        'butPagoTotal
        '
        Me.butPagoTotal.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butPagoTotal.Location = New System.Drawing.Point(887, 345)
        Me.butPagoTotal.Name = "butPagoTotal"
        Me.butPagoTotal.Size = New System.Drawing.Size(122, 34)
        Me.butPagoTotal.TabIndex = 5
        Me.butPagoTotal.Text = "Pago Total"
        Me.butPagoTotal.UseVisualStyleBackColor = True
        '
        'txtTotal
        '
        Me.txtTotal.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotal.Location = New System.Drawing.Point(716, 348)
        Me.txtTotal.Name = "txtTotal"
        Me.txtTotal.ReadOnly = True
        Me.txtTotal.Size = New System.Drawing.Size(106, 29)
        Me.txtTotal.TabIndex = 55
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.TabPage2.Controls.Add(Me.butDescuento)
        Me.TabPage2.Controls.Add(Me.dgvDetalle)
        Me.TabPage2.Controls.Add(Me.Label8)
        Me.TabPage2.Controls.Add(Me.Label5)
        Me.TabPage2.Controls.Add(Me.CambioCuadroDeTexto)
        Me.TabPage2.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabPage2.Location = New System.Drawing.Point(4, 47)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(1015, 386)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Detalle Diario"
        '
        'butDescuento
        '
        Me.butDescuento.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butDescuento.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butDescuento.Location = New System.Drawing.Point(262, 339)
        Me.butDescuento.Name = "butDescuento"
        Me.butDescuento.Size = New System.Drawing.Size(102, 34)
        Me.butDescuento.TabIndex = 192
        Me.butDescuento.Text = "Descuento"
        Me.butDescuento.UseVisualStyleBackColor = True
        Me.butDescuento.Visible = False
        '
        'Label8
        '
        Me.Label8.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(442, 345)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(85, 24)
        Me.Label8.TabIndex = 163
        Me.Label8.Text = "Cambio :"
        '
        'Label5
        '
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(627, 351)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(80, 20)
        Me.Label5.TabIndex = 60
        Me.Label5.Text = "Pagando"
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "Shopping Basket.png")
        Me.ImageList1.Images.SetKeyName(1, "payment_icon.jpg")
        Me.ImageList1.Images.SetKeyName(2, "Shopping Bag.png")
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(622, 117)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(59, 24)
        Me.Label6.TabIndex = 158
        Me.Label6.Text = "Pagó:"
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(755, 115)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(28, 28)
        Me.Button2.TabIndex = 160
        Me.Button2.Text = "...."
        Me.Button2.UseVisualStyleBackColor = True
        '
        'chbTodo
        '
        Me.chbTodo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chbTodo.AutoSize = True
        Me.chbTodo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chbTodo.Location = New System.Drawing.Point(833, 506)
        Me.chbTodo.Name = "chbTodo"
        Me.chbTodo.Size = New System.Drawing.Size(55, 17)
        Me.chbTodo.TabIndex = 165
        Me.chbTodo.Text = "Todo"
        Me.chbTodo.UseVisualStyleBackColor = True
        '
        'butPagoParcial
        '
        Me.butPagoParcial.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butPagoParcial.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butPagoParcial.Location = New System.Drawing.Point(890, 497)
        Me.butPagoParcial.Name = "butPagoParcial"
        Me.butPagoParcial.Size = New System.Drawing.Size(128, 34)
        Me.butPagoParcial.TabIndex = 6
        Me.butPagoParcial.Text = "Pago Parcial"
        Me.butPagoParcial.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(17, 504)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(88, 16)
        Me.Label3.TabIndex = 62
        Me.Label3.Text = "Monto Deuda"
        '
        'txtMontoTotal
        '
        Me.txtMontoTotal.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMontoTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMontoTotal.Location = New System.Drawing.Point(107, 496)
        Me.txtMontoTotal.Name = "txtMontoTotal"
        Me.txtMontoTotal.ReadOnly = True
        Me.txtMontoTotal.Size = New System.Drawing.Size(106, 29)
        Me.txtMontoTotal.TabIndex = 61
        Me.txtMontoTotal.Text = "0"
        '
        'txtTotalParcial
        '
        Me.txtTotalParcial.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTotalParcial.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalParcial.Location = New System.Drawing.Point(716, 496)
        Me.txtTotalParcial.Name = "txtTotalParcial"
        Me.txtTotalParcial.ReadOnly = True
        Me.txtTotalParcial.Size = New System.Drawing.Size(106, 29)
        Me.txtTotalParcial.TabIndex = 59
        '
        'Button5
        '
        Me.Button5.BackgroundImage = My.Resources.Resources.Salir
        Me.Button5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button5.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button5.Location = New System.Drawing.Point(709, 39)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(55, 50)
        Me.Button5.TabIndex = 103
        Me.Button5.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.BackgroundImage = My.Resources.Resources.Logo_Transparente
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox1.Location = New System.Drawing.Point(770, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(226, 81)
        Me.PictureBox1.TabIndex = 104
        Me.PictureBox1.TabStop = False
        '
        'chb10Porcent
        '
        Me.chb10Porcent.AutoSize = True
        Me.chb10Porcent.Checked = True
        Me.chb10Porcent.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chb10Porcent.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chb10Porcent.Location = New System.Drawing.Point(133, 115)
        Me.chb10Porcent.Name = "chb10Porcent"
        Me.chb10Porcent.Size = New System.Drawing.Size(151, 28)
        Me.chb10Porcent.TabIndex = 69
        Me.chb10Porcent.Text = "Incluir Servicio"
        Me.chb10Porcent.UseVisualStyleBackColor = True
        '
        'lblDscto
        '
        Me.lblDscto.AutoSize = True
        Me.lblDscto.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDscto.Location = New System.Drawing.Point(303, 117)
        Me.lblDscto.Name = "lblDscto"
        Me.lblDscto.Size = New System.Drawing.Size(63, 24)
        Me.lblDscto.TabIndex = 105
        Me.lblDscto.Text = "Desc.:"
        '
        'lblDsctoProcentaje
        '
        Me.lblDsctoProcentaje.AutoSize = True
        Me.lblDsctoProcentaje.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDsctoProcentaje.Location = New System.Drawing.Point(419, 117)
        Me.lblDsctoProcentaje.Name = "lblDsctoProcentaje"
        Me.lblDsctoProcentaje.Size = New System.Drawing.Size(25, 24)
        Me.lblDsctoProcentaje.TabIndex = 107
        Me.lblDsctoProcentaje.Text = "%"
        '
        'butAplicarDscto
        '
        Me.butAplicarDscto.Location = New System.Drawing.Point(444, 115)
        Me.butAplicarDscto.Name = "butAplicarDscto"
        Me.butAplicarDscto.Size = New System.Drawing.Size(39, 28)
        Me.butAplicarDscto.TabIndex = 57
        Me.butAplicarDscto.Text = "...."
        Me.butAplicarDscto.UseVisualStyleBackColor = True
        '
        'butAbrirCaja
        '
        Me.butAbrirCaja.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butAbrirCaja.Location = New System.Drawing.Point(499, 112)
        Me.butAbrirCaja.Name = "butAbrirCaja"
        Me.butAbrirCaja.Size = New System.Drawing.Size(103, 34)
        Me.butAbrirCaja.TabIndex = 57
        Me.butAbrirCaja.Text = "Abrir Caja"
        Me.butAbrirCaja.UseVisualStyleBackColor = True
        '
        'butImprimirCuenta
        '
        Me.butImprimirCuenta.BackgroundImage = CType(resources.GetObject("butImprimirCuenta.BackgroundImage"), System.Drawing.Image)
        Me.butImprimirCuenta.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.butImprimirCuenta.Location = New System.Drawing.Point(23, 30)
        Me.butImprimirCuenta.Name = "butImprimirCuenta"
        Me.butImprimirCuenta.Size = New System.Drawing.Size(60, 64)
        Me.butImprimirCuenta.TabIndex = 155
        Me.butImprimirCuenta.Text = "Pagando"
        Me.butImprimirCuenta.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.butImprimirCuenta.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(565, 3)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(28, 18)
        Me.Label7.TabIndex = 162
        Me.Label7.Text = "TC"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtTipoCambio
        '
        Me.txtTipoCambio.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTipoCambio.Location = New System.Drawing.Point(599, 1)
        Me.txtTipoCambio.Name = "txtTipoCambio"
        Me.txtTipoCambio.ReadOnly = True
        Me.txtTipoCambio.Size = New System.Drawing.Size(55, 29)
        Me.txtTipoCambio.TabIndex = 161
        '
        'txtCliente
        '
        Me.txtCliente.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCliente.Location = New System.Drawing.Point(87, 58)
        Me.txtCliente.Name = "txtCliente"
        Me.txtCliente.ReadOnly = True
        Me.txtCliente.Size = New System.Drawing.Size(239, 29)
        Me.txtCliente.TabIndex = 166
        Me.txtCliente.Visible = False
        '
        'Button3
        '
        Me.Button3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button3.BackgroundImage = CType(resources.GetObject("Button3.BackgroundImage"), System.Drawing.Image)
        Me.Button3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Button3.Location = New System.Drawing.Point(622, 39)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(60, 64)
        Me.Button3.TabIndex = 167
        Me.Button3.Text = "Facturar"
        Me.Button3.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button3.UseVisualStyleBackColor = True
        Me.Button3.Visible = False
        '
        'cboCuentas
        '
        Me.cboCuentas.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCuentas.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboCuentas.FormattingEnabled = True
        Me.cboCuentas.Location = New System.Drawing.Point(812, 116)
        Me.cboCuentas.Name = "cboCuentas"
        Me.cboCuentas.Size = New System.Drawing.Size(209, 26)
        Me.cboCuentas.TabIndex = 191
        '
        'txtDescuento
        '
        Me.txtDescuento.EsUnicoCampo = ""
        Me.txtDescuento.EsUnicoCampoID = ""
        Me.txtDescuento.EsUnicoID = 0
        Me.txtDescuento.EsUnicoTabla = ""
        Me.txtDescuento.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDescuento.Location = New System.Drawing.Point(365, 115)
        Me.txtDescuento.Minimo = 0
        Me.txtDescuento.Modificado = False
        Me.txtDescuento.Name = "txtDescuento"
        Me.txtDescuento.Numerico_EsNumerico = False
        Me.txtDescuento.Numerico_NumeroDecimales = 0
        Me.txtDescuento.Numerico_SeparadorMiles = False
        Me.txtDescuento.Obligatorio = False
        Me.txtDescuento.ParametroID = 0
        Me.txtDescuento.Size = New System.Drawing.Size(53, 29)
        Me.txtDescuento.TabIndex = 106
        Me.txtDescuento.Text = "0"
        Me.txtDescuento.ValorMaximo = 0.0R
        Me.txtDescuento.ValorMinimo = 0.0R
        '
        'PagoCuadroDeTexto
        '
        Me.PagoCuadroDeTexto.EsUnicoCampo = ""
        Me.PagoCuadroDeTexto.EsUnicoCampoID = ""
        Me.PagoCuadroDeTexto.EsUnicoID = 0
        Me.PagoCuadroDeTexto.EsUnicoTabla = ""
        Me.PagoCuadroDeTexto.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PagoCuadroDeTexto.Location = New System.Drawing.Point(683, 115)
        Me.PagoCuadroDeTexto.Minimo = 0
        Me.PagoCuadroDeTexto.Modificado = False
        Me.PagoCuadroDeTexto.Name = "PagoCuadroDeTexto"
        Me.PagoCuadroDeTexto.Numerico_EsNumerico = False
        Me.PagoCuadroDeTexto.Numerico_NumeroDecimales = 0
        Me.PagoCuadroDeTexto.Numerico_SeparadorMiles = False
        Me.PagoCuadroDeTexto.Obligatorio = False
        Me.PagoCuadroDeTexto.ParametroID = 0
        Me.PagoCuadroDeTexto.Size = New System.Drawing.Size(72, 29)
        Me.PagoCuadroDeTexto.TabIndex = 159
        Me.PagoCuadroDeTexto.Text = "0"
        Me.PagoCuadroDeTexto.ValorMaximo = 0.0R
        Me.PagoCuadroDeTexto.ValorMinimo = 0.0R
        '
        'CambioCuadroDeTexto
        '
        Me.CambioCuadroDeTexto.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CambioCuadroDeTexto.BackColor = System.Drawing.Color.White
        Me.CambioCuadroDeTexto.EsUnicoCampo = ""
        Me.CambioCuadroDeTexto.EsUnicoCampoID = ""
        Me.CambioCuadroDeTexto.EsUnicoID = 0
        Me.CambioCuadroDeTexto.EsUnicoTabla = ""
        Me.CambioCuadroDeTexto.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CambioCuadroDeTexto.Location = New System.Drawing.Point(531, 343)
        Me.CambioCuadroDeTexto.Minimo = 0
        Me.CambioCuadroDeTexto.Modificado = False
        Me.CambioCuadroDeTexto.Name = "CambioCuadroDeTexto"
        Me.CambioCuadroDeTexto.Numerico_EsNumerico = False
        Me.CambioCuadroDeTexto.Numerico_NumeroDecimales = 0
        Me.CambioCuadroDeTexto.Numerico_SeparadorMiles = False
        Me.CambioCuadroDeTexto.Obligatorio = False
        Me.CambioCuadroDeTexto.ParametroID = 0
        Me.CambioCuadroDeTexto.Size = New System.Drawing.Size(72, 29)
        Me.CambioCuadroDeTexto.TabIndex = 164
        Me.CambioCuadroDeTexto.Text = "0"
        Me.CambioCuadroDeTexto.ValorMaximo = 0.0R
        Me.CambioCuadroDeTexto.ValorMinimo = 0.0R
        '
        'frmPagoParcial
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1034, 554)
        Me.Controls.Add(Me.txtDescuento)
        Me.Controls.Add(Me.cboCuentas)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.txtCliente)
        Me.Controls.Add(Me.chbTodo)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtTipoCambio)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.PagoCuadroDeTexto)
        Me.Controls.Add(Me.txtMontoTotal)
        Me.Controls.Add(Me.txtTotalParcial)
        Me.Controls.Add(Me.butPagoParcial)
        Me.Controls.Add(Me.butImprimirCuenta)
        Me.Controls.Add(Me.butAbrirCaja)
        Me.Controls.Add(Me.butAplicarDscto)
        Me.Controls.Add(Me.lblDsctoProcentaje)
        Me.Controls.Add(Me.lblDscto)
        Me.Controls.Add(Me.chb10Porcent)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.lblApellido)
        Me.Controls.Add(Me.txtDescripcion)
        Me.Controls.Add(Me.lblMesa)
        Me.Controls.Add(Me.txtMesa)
        Me.Name = "frmPagoParcial"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Cobranza"
        CType(Me.dgvDetalle, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.dgvCuenta, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
