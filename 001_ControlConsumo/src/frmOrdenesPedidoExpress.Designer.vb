Partial Class frmOrdenesPedidoExpress
    Inherits Syncfusion.Windows.Forms.MetroForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmOrdenesPedidoExpress))
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.PtoSerial = New System.IO.Ports.SerialPort(Me.components)
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.timSemaforoVentas = New System.Windows.Forms.Timer(Me.components)
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.lbProductos = New System.Windows.Forms.ListBox()
        Me.dgvTiposProductos = New System.Windows.Forms.DataGridView()
        Me.TxtObservacionMesa = New System.Windows.Forms.TextBox()
        Me.LbTarjeta = New System.Windows.Forms.Label()
        Me.chbRecoge = New System.Windows.Forms.CheckBox()
        Me.Button5 = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.butUnir = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.butAnularMesa = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.chbImprimir = New System.Windows.Forms.CheckBox()
        Me.dgvMesas = New System.Windows.Forms.DataGridView()
        Me.butMesa = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.CuadroDeTexto1 = New ControlConsumo.CuadroDeTexto()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtObs = New System.Windows.Forms.TextBox()
        Me.butPagoalcontado = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtCantidad = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtProducto = New System.Windows.Forms.TextBox()
        Me.lblMesero = New System.Windows.Forms.Label()
        Me.txtMesero = New System.Windows.Forms.TextBox()
        Me.lblMesa = New System.Windows.Forms.Label()
        Me.txtMesa = New System.Windows.Forms.TextBox()
        Me.butenEspera = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.cboCliente = New ControlConsumo.ComboSYBEMEX()
        Me.butPedidoLlevar = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.butCuentas = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.chbEnMesa = New System.Windows.Forms.CheckBox()
        Me.butFactura = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.butImprimirCuenta = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.butCliente = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.butEnviar = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Button2 = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.butCuentaAgrupada = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.dgvPedido = New System.Windows.Forms.DataGridView()
        Me.lblCambio = New System.Windows.Forms.Label()
        Me.butPagoParcial = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.butAlCredito = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.dgvDetalle = New System.Windows.Forms.DataGridView()
        Me.chb10Porcent = New System.Windows.Forms.CheckBox()
        Me.txtCambio = New System.Windows.Forms.TextBox()
        Me.butPagoTotal = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.lblPagandoCon = New System.Windows.Forms.Label()
        Me.dgvTotal = New System.Windows.Forms.DataGridView()
        Me.lblMontoPedido = New System.Windows.Forms.Label()
        Me.txtMontoPedido = New System.Windows.Forms.TextBox()
        Me.txtPagandoCon = New ControlConsumo.CuadroDeTexto()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.Button1 = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.butCambiarMontoDelivery = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.txtMontoDelivery = New ControlConsumo.CuadroDeTexto()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cboMotociclista = New ControlConsumo.ComboSYBEMEX()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ButtonAdv1 = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtNotas = New ControlConsumo.CuadroDeTexto()
        Me.butDireccion = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtDireccion = New ControlConsumo.CuadroDeTexto()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.btnMinuto = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.btnHora = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.txtMin = New ControlConsumo.CuadroDeTexto()
        Me.txtHrs = New ControlConsumo.CuadroDeTexto()
        Me.btnTelefono = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.btnNit = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.btnNombreFac = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.btnNombre = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.dtpFechaEntrega = New System.Windows.Forms.DateTimePicker()
        Me.txtPedidoTelefono = New ControlConsumo.CuadroDeTexto()
        Me.txtPedidoNIT = New ControlConsumo.CuadroDeTexto()
        Me.txtPedidoNombreFactura = New ControlConsumo.CuadroDeTexto()
        Me.txtPedidoNombre = New ControlConsumo.CuadroDeTexto()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.butEsperandoCantidad = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.butEsperandoNombre = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtEsperandoCantidad = New ControlConsumo.CuadroDeTexto()
        Me.txtEsperandoNombre = New ControlConsumo.CuadroDeTexto()
        Me.butRemoveAll = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.butRemoveOne = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.butAddOne = New Syncfusion.Windows.Forms.ButtonAdv()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.dgvTiposProductos, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvMesas, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        CType(Me.dgvPedido, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvDetalle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvTotal, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage4.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "Shopping Basket.png")
        Me.ImageList1.Images.SetKeyName(1, "payment_icon.jpg")
        Me.ImageList1.Images.SetKeyName(2, "Shopping Bag.png")
        '
        'PtoSerial
        '
        Me.PtoSerial.BaudRate = 4800
        '
        'timSemaforoVentas
        '
        Me.timSemaforoVentas.Interval = 60000
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.lbProductos)
        Me.SplitContainer1.Panel1.Controls.Add(Me.dgvTiposProductos)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.TxtObservacionMesa)
        Me.SplitContainer1.Panel2.Controls.Add(Me.LbTarjeta)
        Me.SplitContainer1.Panel2.Controls.Add(Me.chbRecoge)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Button5)
        Me.SplitContainer1.Panel2.Controls.Add(Me.butUnir)
        Me.SplitContainer1.Panel2.Controls.Add(Me.butAnularMesa)
        Me.SplitContainer1.Panel2.Controls.Add(Me.ListBox1)
        Me.SplitContainer1.Panel2.Controls.Add(Me.PictureBox2)
        Me.SplitContainer1.Panel2.Controls.Add(Me.chbImprimir)
        Me.SplitContainer1.Panel2.Controls.Add(Me.dgvMesas)
        Me.SplitContainer1.Panel2.Controls.Add(Me.butMesa)
        Me.SplitContainer1.Panel2.Controls.Add(Me.CuadroDeTexto1)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label2)
        Me.SplitContainer1.Panel2.Controls.Add(Me.txtObs)
        Me.SplitContainer1.Panel2.Controls.Add(Me.butPagoalcontado)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label16)
        Me.SplitContainer1.Panel2.Controls.Add(Me.txtCantidad)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label15)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label14)
        Me.SplitContainer1.Panel2.Controls.Add(Me.txtProducto)
        Me.SplitContainer1.Panel2.Controls.Add(Me.lblMesero)
        Me.SplitContainer1.Panel2.Controls.Add(Me.txtMesero)
        Me.SplitContainer1.Panel2.Controls.Add(Me.lblMesa)
        Me.SplitContainer1.Panel2.Controls.Add(Me.txtMesa)
        Me.SplitContainer1.Panel2.Controls.Add(Me.butenEspera)
        Me.SplitContainer1.Panel2.Controls.Add(Me.cboCliente)
        Me.SplitContainer1.Panel2.Controls.Add(Me.butPedidoLlevar)
        Me.SplitContainer1.Panel2.Controls.Add(Me.butCuentas)
        Me.SplitContainer1.Panel2.Controls.Add(Me.chbEnMesa)
        Me.SplitContainer1.Panel2.Controls.Add(Me.butFactura)
        Me.SplitContainer1.Panel2.Controls.Add(Me.butImprimirCuenta)
        Me.SplitContainer1.Panel2.Controls.Add(Me.butCliente)
        Me.SplitContainer1.Panel2.Controls.Add(Me.butEnviar)
        Me.SplitContainer1.Panel2.Controls.Add(Me.TabControl1)
        Me.SplitContainer1.Panel2.Controls.Add(Me.butRemoveAll)
        Me.SplitContainer1.Panel2.Controls.Add(Me.butRemoveOne)
        Me.SplitContainer1.Panel2.Controls.Add(Me.butAddOne)
        Me.SplitContainer1.Size = New System.Drawing.Size(1350, 714)
        Me.SplitContainer1.SplitterDistance = 314
        Me.SplitContainer1.TabIndex = 0
        '
        'lbProductos
        '
        Me.lbProductos.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbProductos.BackColor = System.Drawing.SystemColors.Control
        Me.lbProductos.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbProductos.FormattingEnabled = True
        Me.lbProductos.ItemHeight = 20
        Me.lbProductos.Location = New System.Drawing.Point(6, 189)
        Me.lbProductos.Name = "lbProductos"
        Me.lbProductos.Size = New System.Drawing.Size(305, 504)
        Me.lbProductos.TabIndex = 69
        '
        'dgvTiposProductos
        '
        Me.dgvTiposProductos.AllowUserToAddRows = False
        Me.dgvTiposProductos.AllowUserToDeleteRows = False
        Me.dgvTiposProductos.AllowUserToResizeColumns = False
        Me.dgvTiposProductos.AllowUserToResizeRows = False
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvTiposProductos.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle7
        Me.dgvTiposProductos.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvTiposProductos.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvTiposProductos.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(243, Byte), Integer))
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvTiposProductos.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle8
        Me.dgvTiposProductos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvTiposProductos.ColumnHeadersVisible = False
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle9.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvTiposProductos.DefaultCellStyle = DataGridViewCellStyle9
        Me.dgvTiposProductos.GridColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.dgvTiposProductos.Location = New System.Drawing.Point(4, 3)
        Me.dgvTiposProductos.MultiSelect = False
        Me.dgvTiposProductos.Name = "dgvTiposProductos"
        Me.dgvTiposProductos.ReadOnly = True
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvTiposProductos.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.dgvTiposProductos.RowHeadersVisible = False
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgvTiposProductos.RowsDefaultCellStyle = DataGridViewCellStyle4
        Me.dgvTiposProductos.RowTemplate.Height = 35
        Me.dgvTiposProductos.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgvTiposProductos.Size = New System.Drawing.Size(307, 181)
        Me.dgvTiposProductos.TabIndex = 70
        '
        'TxtObservacionMesa
        '
        Me.TxtObservacionMesa.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtObservacionMesa.Location = New System.Drawing.Point(525, 70)
        Me.TxtObservacionMesa.Name = "TxtObservacionMesa"
        Me.TxtObservacionMesa.Size = New System.Drawing.Size(473, 22)
        Me.TxtObservacionMesa.TabIndex = 73
        Me.TxtObservacionMesa.Visible = False
        '
        'LbTarjeta
        '
        Me.LbTarjeta.AutoSize = True
        Me.LbTarjeta.Location = New System.Drawing.Point(836, 5)
        Me.LbTarjeta.Name = "LbTarjeta"
        Me.LbTarjeta.Size = New System.Drawing.Size(67, 13)
        Me.LbTarjeta.TabIndex = 197
        Me.LbTarjeta.Text = "Tarjeta (F11)"
        Me.LbTarjeta.Visible = False
        '
        'chbRecoge
        '
        Me.chbRecoge.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chbRecoge.AutoSize = True
        Me.chbRecoge.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chbRecoge.Location = New System.Drawing.Point(935, 41)
        Me.chbRecoge.Name = "chbRecoge"
        Me.chbRecoge.Size = New System.Drawing.Size(91, 22)
        Me.chbRecoge.TabIndex = 196
        Me.chbRecoge.Text = "Entregar"
        Me.chbRecoge.UseVisualStyleBackColor = True
        Me.chbRecoge.Visible = False
        '
        'Button5
        '
        Me.Button5.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button5.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Office2010
        Me.Button5.BeforeTouchSize = New System.Drawing.Size(37, 37)
        Me.Button5.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button5.Image = My.Resources.Resources.Data_Synchronize1
        Me.Button5.Location = New System.Drawing.Point(991, 101)
        Me.Button5.Name = "Button5"
        Me.Button5.Office2010ColorScheme = Syncfusion.Windows.Forms.Office2010Theme.Silver
        Me.Button5.Size = New System.Drawing.Size(37, 37)
        Me.Button5.TabIndex = 195
        Me.Button5.ThemeName = "Office2010"
        Me.Button5.UseVisualStyle = True
        Me.Button5.UseVisualStyleBackColor = True
        '
        'butUnir
        '
        Me.butUnir.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butUnir.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Office2010
        Me.butUnir.BeforeTouchSize = New System.Drawing.Size(92, 35)
        Me.butUnir.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butUnir.Location = New System.Drawing.Point(748, 32)
        Me.butUnir.Name = "butUnir"
        Me.butUnir.Office2010ColorScheme = Syncfusion.Windows.Forms.Office2010Theme.Silver
        Me.butUnir.Size = New System.Drawing.Size(92, 35)
        Me.butUnir.TabIndex = 194
        Me.butUnir.Text = "Unir F9"
        Me.butUnir.ThemeName = "Office2010"
        Me.butUnir.UseVisualStyle = True
        Me.butUnir.UseVisualStyleBackColor = True
        Me.butUnir.Visible = False
        '
        'butAnularMesa
        '
        Me.butAnularMesa.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butAnularMesa.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Office2010
        Me.butAnularMesa.BeforeTouchSize = New System.Drawing.Size(89, 37)
        Me.butAnularMesa.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butAnularMesa.Location = New System.Drawing.Point(889, 102)
        Me.butAnularMesa.Name = "butAnularMesa"
        Me.butAnularMesa.Office2010ColorScheme = Syncfusion.Windows.Forms.Office2010Theme.Silver
        Me.butAnularMesa.Size = New System.Drawing.Size(89, 37)
        Me.butAnularMesa.TabIndex = 193
        Me.butAnularMesa.Text = "AnularMesa"
        Me.butAnularMesa.ThemeName = "Office2010"
        Me.butAnularMesa.UseVisualStyle = True
        Me.butAnularMesa.UseVisualStyleBackColor = True
        '
        'ListBox1
        '
        Me.ListBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.ItemHeight = 20
        Me.ListBox1.Location = New System.Drawing.Point(96, 98)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(334, 24)
        Me.ListBox1.TabIndex = 192
        Me.ListBox1.Visible = False
        '
        'PictureBox2
        '
        Me.PictureBox2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PictureBox2.BackgroundImage = My.Resources.Resources.SemafaroVerde
        Me.PictureBox2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox2.Location = New System.Drawing.Point(0, 651)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(66, 65)
        Me.PictureBox2.TabIndex = 191
        Me.PictureBox2.TabStop = False
        '
        'chbImprimir
        '
        Me.chbImprimir.AutoSize = True
        Me.chbImprimir.Checked = True
        Me.chbImprimir.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chbImprimir.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chbImprimir.Location = New System.Drawing.Point(417, 106)
        Me.chbImprimir.Name = "chbImprimir"
        Me.chbImprimir.Size = New System.Drawing.Size(84, 24)
        Me.chbImprimir.TabIndex = 176
        Me.chbImprimir.Text = "Imprimir"
        Me.chbImprimir.UseVisualStyleBackColor = True
        Me.chbImprimir.Visible = False
        '
        'dgvMesas
        '
        Me.dgvMesas.AllowUserToAddRows = False
        Me.dgvMesas.AllowUserToDeleteRows = False
        Me.dgvMesas.AllowUserToResizeColumns = False
        Me.dgvMesas.AllowUserToResizeRows = False
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle10.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle10.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvMesas.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle10
        Me.dgvMesas.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvMesas.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvMesas.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(243, Byte), Integer))
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle11.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle11.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle11.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvMesas.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle11
        Me.dgvMesas.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle12.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle12.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle12.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle12.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle12.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle12.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvMesas.DefaultCellStyle = DataGridViewCellStyle12
        Me.dgvMesas.GridColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.dgvMesas.Location = New System.Drawing.Point(889, 141)
        Me.dgvMesas.MultiSelect = False
        Me.dgvMesas.Name = "dgvMesas"
        Me.dgvMesas.ReadOnly = True
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvMesas.RowHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvMesas.RowHeadersVisible = False
        DataGridViewCellStyle13.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgvMesas.RowsDefaultCellStyle = DataGridViewCellStyle13
        Me.dgvMesas.RowTemplate.Height = 35
        Me.dgvMesas.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.dgvMesas.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgvMesas.Size = New System.Drawing.Size(144, 567)
        Me.dgvMesas.TabIndex = 190
        '
        'butMesa
        '
        Me.butMesa.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Office2010
        Me.butMesa.BeforeTouchSize = New System.Drawing.Size(37, 29)
        Me.butMesa.Location = New System.Drawing.Point(418, 5)
        Me.butMesa.Name = "butMesa"
        Me.butMesa.Office2010ColorScheme = Syncfusion.Windows.Forms.Office2010Theme.Silver
        Me.butMesa.Size = New System.Drawing.Size(37, 29)
        Me.butMesa.TabIndex = 189
        Me.butMesa.Text = "..."
        Me.butMesa.ThemeName = "Office2010"
        Me.butMesa.UseVisualStyle = True
        Me.butMesa.UseVisualStyleBackColor = True
        '
        'CuadroDeTexto1
        '
        Me.CuadroDeTexto1.EsUnicoCampo = ""
        Me.CuadroDeTexto1.EsUnicoCampoID = ""
        Me.CuadroDeTexto1.EsUnicoID = 0
        Me.CuadroDeTexto1.EsUnicoTabla = ""
        Me.CuadroDeTexto1.Location = New System.Drawing.Point(55, -2)
        Me.CuadroDeTexto1.Minimo = 0
        Me.CuadroDeTexto1.Modificado = False
        Me.CuadroDeTexto1.Name = "CuadroDeTexto1"
        Me.CuadroDeTexto1.Numerico_EsNumerico = False
        Me.CuadroDeTexto1.Numerico_NumeroDecimales = 0
        Me.CuadroDeTexto1.Numerico_SeparadorMiles = False
        Me.CuadroDeTexto1.Obligatorio = False
        Me.CuadroDeTexto1.ParametroID = 0
        Me.CuadroDeTexto1.Size = New System.Drawing.Size(27, 20)
        Me.CuadroDeTexto1.TabIndex = 188
        Me.CuadroDeTexto1.ValorMaximo = 0R
        Me.CuadroDeTexto1.ValorMinimo = 0R
        Me.CuadroDeTexto1.Visible = False
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(555, 111)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(58, 20)
        Me.Label2.TabIndex = 172
        Me.Label2.Text = "Cliente"
        '
        'txtObs
        '
        Me.txtObs.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtObs.Location = New System.Drawing.Point(525, 69)
        Me.txtObs.Multiline = True
        Me.txtObs.Name = "txtObs"
        Me.txtObs.Size = New System.Drawing.Size(473, 30)
        Me.txtObs.TabIndex = 1861
        '
        'butPagoalcontado
        '
        Me.butPagoalcontado.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Office2010
        Me.butPagoalcontado.BeforeTouchSize = New System.Drawing.Size(58, 42)
        Me.butPagoalcontado.Location = New System.Drawing.Point(5, 53)
        Me.butPagoalcontado.Name = "butPagoalcontado"
        Me.butPagoalcontado.Office2010ColorScheme = Syncfusion.Windows.Forms.Office2010Theme.Silver
        Me.butPagoalcontado.Size = New System.Drawing.Size(58, 42)
        Me.butPagoalcontado.TabIndex = 166
        Me.butPagoalcontado.Text = "Al contado"
        Me.butPagoalcontado.ThemeName = "Office2010"
        Me.butPagoalcontado.UseVisualStyle = True
        Me.butPagoalcontado.UseVisualStyleBackColor = True
        Me.butPagoalcontado.Visible = False
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(555, 46)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(114, 20)
        Me.Label16.TabIndex = 187
        Me.Label16.Text = "Observaciones"
        '
        'txtCantidad
        '
        Me.txtCantidad.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCantidad.Location = New System.Drawing.Point(454, 71)
        Me.txtCantidad.Name = "txtCantidad"
        Me.txtCantidad.Size = New System.Drawing.Size(52, 26)
        Me.txtCantidad.TabIndex = 165
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(439, 50)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(73, 20)
        Me.Label15.TabIndex = 185
        Me.Label15.Text = "Cantidad"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(93, 49)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(73, 20)
        Me.Label14.TabIndex = 184
        Me.Label14.Text = "Producto"
        '
        'txtProducto
        '
        Me.txtProducto.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtProducto.Location = New System.Drawing.Point(95, 70)
        Me.txtProducto.Name = "txtProducto"
        Me.txtProducto.Size = New System.Drawing.Size(335, 26)
        Me.txtProducto.TabIndex = 164
        '
        'lblMesero
        '
        Me.lblMesero.AutoSize = True
        Me.lblMesero.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMesero.Location = New System.Drawing.Point(463, 11)
        Me.lblMesero.Name = "lblMesero"
        Me.lblMesero.Size = New System.Drawing.Size(62, 20)
        Me.lblMesero.TabIndex = 183
        Me.lblMesero.Text = "Mesero"
        '
        'txtMesero
        '
        Me.txtMesero.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMesero.Location = New System.Drawing.Point(530, 7)
        Me.txtMesero.Name = "txtMesero"
        Me.txtMesero.Size = New System.Drawing.Size(300, 26)
        Me.txtMesero.TabIndex = 163
        '
        'lblMesa
        '
        Me.lblMesa.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblMesa.AutoSize = True
        Me.lblMesa.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMesa.Location = New System.Drawing.Point(84, 11)
        Me.lblMesa.Name = "lblMesa"
        Me.lblMesa.Size = New System.Drawing.Size(48, 20)
        Me.lblMesa.TabIndex = 182
        Me.lblMesa.Text = "Mesa"
        '
        'txtMesa
        '
        Me.txtMesa.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMesa.Location = New System.Drawing.Point(141, 7)
        Me.txtMesa.Name = "txtMesa"
        Me.txtMesa.Size = New System.Drawing.Size(276, 26)
        Me.txtMesa.TabIndex = 162
        '
        'butenEspera
        '
        Me.butenEspera.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Office2010
        Me.butenEspera.BeforeTouchSize = New System.Drawing.Size(59, 26)
        Me.butenEspera.Location = New System.Drawing.Point(17, 66)
        Me.butenEspera.Name = "butenEspera"
        Me.butenEspera.Office2010ColorScheme = Syncfusion.Windows.Forms.Office2010Theme.Silver
        Me.butenEspera.Size = New System.Drawing.Size(59, 26)
        Me.butenEspera.TabIndex = 181
        Me.butenEspera.Text = "Poner en Espera"
        Me.butenEspera.ThemeName = "Office2010"
        Me.butenEspera.UseVisualStyle = True
        Me.butenEspera.UseVisualStyleBackColor = True
        '
        'cboCliente
        '
        Me.cboCliente.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboCliente.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboCliente.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboCliente.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCliente.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboCliente.FormattingEnabled = True
        Me.cboCliente.Location = New System.Drawing.Point(622, 103)
        Me.cboCliente.Name = "cboCliente"
        Me.cboCliente.Size = New System.Drawing.Size(219, 28)
        Me.cboCliente.TabIndex = 180
        '
        'butPedidoLlevar
        '
        Me.butPedidoLlevar.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Office2010
        Me.butPedidoLlevar.BeforeTouchSize = New System.Drawing.Size(59, 55)
        Me.butPedidoLlevar.Location = New System.Drawing.Point(4, 504)
        Me.butPedidoLlevar.Name = "butPedidoLlevar"
        Me.butPedidoLlevar.Office2010ColorScheme = Syncfusion.Windows.Forms.Office2010Theme.Silver
        Me.butPedidoLlevar.Size = New System.Drawing.Size(59, 55)
        Me.butPedidoLlevar.TabIndex = 179
        Me.butPedidoLlevar.Text = "Pedidos"
        Me.butPedidoLlevar.ThemeName = "Office2010"
        Me.butPedidoLlevar.UseVisualStyle = True
        Me.butPedidoLlevar.UseVisualStyleBackColor = True
        '
        'butCuentas
        '
        Me.butCuentas.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Office2010
        Me.butCuentas.BeforeTouchSize = New System.Drawing.Size(58, 48)
        Me.butCuentas.Location = New System.Drawing.Point(5, 560)
        Me.butCuentas.Name = "butCuentas"
        Me.butCuentas.Office2010ColorScheme = Syncfusion.Windows.Forms.Office2010Theme.Silver
        Me.butCuentas.Size = New System.Drawing.Size(58, 48)
        Me.butCuentas.TabIndex = 178
        Me.butCuentas.Text = "Cuentas"
        Me.butCuentas.ThemeName = "Office2010"
        Me.butCuentas.UseVisualStyle = True
        Me.butCuentas.UseVisualStyleBackColor = True
        Me.butCuentas.Visible = False
        '
        'chbEnMesa
        '
        Me.chbEnMesa.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chbEnMesa.AutoSize = True
        Me.chbEnMesa.Checked = True
        Me.chbEnMesa.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chbEnMesa.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chbEnMesa.Location = New System.Drawing.Point(844, 29)
        Me.chbEnMesa.Name = "chbEnMesa"
        Me.chbEnMesa.Size = New System.Drawing.Size(99, 40)
        Me.chbEnMesa.TabIndex = 177
        Me.chbEnMesa.Text = "Servir en " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "la Mesa"
        Me.chbEnMesa.UseVisualStyleBackColor = True
        Me.chbEnMesa.Visible = False
        '
        'butFactura
        '
        Me.butFactura.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Office2010
        Me.butFactura.BackgroundImage = CType(resources.GetObject("butFactura.BackgroundImage"), System.Drawing.Image)
        Me.butFactura.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.butFactura.BeforeTouchSize = New System.Drawing.Size(64, 72)
        Me.butFactura.Location = New System.Drawing.Point(1, 431)
        Me.butFactura.Name = "butFactura"
        Me.butFactura.Office2010ColorScheme = Syncfusion.Windows.Forms.Office2010Theme.Silver
        Me.butFactura.Size = New System.Drawing.Size(64, 72)
        Me.butFactura.TabIndex = 167
        Me.butFactura.Text = "Factura"
        Me.butFactura.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.butFactura.ThemeName = "Office2010"
        Me.butFactura.UseVisualStyle = True
        Me.butFactura.UseVisualStyleBackColor = True
        '
        'butImprimirCuenta
        '
        Me.butImprimirCuenta.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Office2010
        Me.butImprimirCuenta.BackgroundImage = CType(resources.GetObject("butImprimirCuenta.BackgroundImage"), System.Drawing.Image)
        Me.butImprimirCuenta.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.butImprimirCuenta.BeforeTouchSize = New System.Drawing.Size(63, 66)
        Me.butImprimirCuenta.Location = New System.Drawing.Point(3, 4)
        Me.butImprimirCuenta.Name = "butImprimirCuenta"
        Me.butImprimirCuenta.Office2010ColorScheme = Syncfusion.Windows.Forms.Office2010Theme.Silver
        Me.butImprimirCuenta.Size = New System.Drawing.Size(63, 66)
        Me.butImprimirCuenta.TabIndex = 168
        Me.butImprimirCuenta.Text = "CuentaF2"
        Me.butImprimirCuenta.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.butImprimirCuenta.ThemeName = "Office2010"
        Me.butImprimirCuenta.UseVisualStyle = True
        Me.butImprimirCuenta.UseVisualStyleBackColor = True
        '
        'butCliente
        '
        Me.butCliente.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butCliente.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Office2010
        Me.butCliente.BeforeTouchSize = New System.Drawing.Size(38, 29)
        Me.butCliente.Location = New System.Drawing.Point(844, 102)
        Me.butCliente.Name = "butCliente"
        Me.butCliente.Office2010ColorScheme = Syncfusion.Windows.Forms.Office2010Theme.Silver
        Me.butCliente.Size = New System.Drawing.Size(38, 29)
        Me.butCliente.TabIndex = 175
        Me.butCliente.Text = "..."
        Me.butCliente.ThemeName = "Office2010"
        Me.butCliente.UseVisualStyle = True
        Me.butCliente.UseVisualStyleBackColor = True
        '
        'butEnviar
        '
        Me.butEnviar.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Office2010
        Me.butEnviar.BeforeTouchSize = New System.Drawing.Size(63, 60)
        Me.butEnviar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butEnviar.Location = New System.Drawing.Point(2, 98)
        Me.butEnviar.Name = "butEnviar"
        Me.butEnviar.Office2010ColorScheme = Syncfusion.Windows.Forms.Office2010Theme.Silver
        Me.butEnviar.Size = New System.Drawing.Size(63, 60)
        Me.butEnviar.TabIndex = 174
        Me.butEnviar.Text = "Enviar F1"
        Me.butEnviar.ThemeName = "Office2010"
        Me.butEnviar.UseVisualStyle = True
        Me.butEnviar.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Location = New System.Drawing.Point(70, 119)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(820, 598)
        Me.TabControl1.TabIndex = 173
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.Button2)
        Me.TabPage2.Controls.Add(Me.butCuentaAgrupada)
        Me.TabPage2.Controls.Add(Me.dgvPedido)
        Me.TabPage2.Controls.Add(Me.lblCambio)
        Me.TabPage2.Controls.Add(Me.butPagoParcial)
        Me.TabPage2.Controls.Add(Me.butAlCredito)
        Me.TabPage2.Controls.Add(Me.dgvDetalle)
        Me.TabPage2.Controls.Add(Me.chb10Porcent)
        Me.TabPage2.Controls.Add(Me.txtCambio)
        Me.TabPage2.Controls.Add(Me.butPagoTotal)
        Me.TabPage2.Controls.Add(Me.lblPagandoCon)
        Me.TabPage2.Controls.Add(Me.dgvTotal)
        Me.TabPage2.Controls.Add(Me.lblMontoPedido)
        Me.TabPage2.Controls.Add(Me.txtMontoPedido)
        Me.TabPage2.Controls.Add(Me.txtPagandoCon)
        Me.TabPage2.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabPage2.ImageIndex = 1
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(812, 572)
        Me.TabPage2.TabIndex = 10
        Me.TabPage2.Text = "Cuenta"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button2.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Office2010
        Me.Button2.BeforeTouchSize = New System.Drawing.Size(81, 48)
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Location = New System.Drawing.Point(563, 518)
        Me.Button2.Name = "Button2"
        Me.Button2.Office2010ColorScheme = Syncfusion.Windows.Forms.Office2010Theme.Silver
        Me.Button2.Size = New System.Drawing.Size(81, 48)
        Me.Button2.TabIndex = 72
        Me.Button2.Text = "Separar"
        Me.Button2.ThemeName = "Office2010"
        Me.Button2.UseVisualStyle = True
        Me.Button2.UseVisualStyleBackColor = True
        '
        'butCuentaAgrupada
        '
        Me.butCuentaAgrupada.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.butCuentaAgrupada.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Office2010
        Me.butCuentaAgrupada.BeforeTouchSize = New System.Drawing.Size(69, 48)
        Me.butCuentaAgrupada.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butCuentaAgrupada.Location = New System.Drawing.Point(150, 517)
        Me.butCuentaAgrupada.Name = "butCuentaAgrupada"
        Me.butCuentaAgrupada.Office2010ColorScheme = Syncfusion.Windows.Forms.Office2010Theme.Silver
        Me.butCuentaAgrupada.Size = New System.Drawing.Size(69, 48)
        Me.butCuentaAgrupada.TabIndex = 71
        Me.butCuentaAgrupada.Text = "Cuenta"
        Me.butCuentaAgrupada.ThemeName = "Office2010"
        Me.butCuentaAgrupada.UseVisualStyle = True
        Me.butCuentaAgrupada.UseVisualStyleBackColor = True
        '
        'dgvPedido
        '
        Me.dgvPedido.AllowUserToAddRows = False
        Me.dgvPedido.AllowUserToDeleteRows = False
        Me.dgvPedido.AllowUserToResizeColumns = False
        Me.dgvPedido.AllowUserToResizeRows = False
        DataGridViewCellStyle14.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgvPedido.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle14
        Me.dgvPedido.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvPedido.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.dgvPedido.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvPedido.Location = New System.Drawing.Point(2, 7)
        Me.dgvPedido.MultiSelect = False
        Me.dgvPedido.Name = "dgvPedido"
        Me.dgvPedido.RowHeadersVisible = False
        Me.dgvPedido.RowHeadersWidth = 40
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgvPedido.RowsDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvPedido.RowTemplate.Height = 30
        Me.dgvPedido.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvPedido.Size = New System.Drawing.Size(807, 275)
        Me.dgvPedido.TabIndex = 4
        '
        'lblCambio
        '
        Me.lblCambio.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblCambio.AutoSize = True
        Me.lblCambio.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCambio.Location = New System.Drawing.Point(434, 549)
        Me.lblCambio.Name = "lblCambio"
        Me.lblCambio.Size = New System.Drawing.Size(54, 16)
        Me.lblCambio.TabIndex = 68
        Me.lblCambio.Text = "Cambio"
        '
        'butPagoParcial
        '
        Me.butPagoParcial.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butPagoParcial.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Office2010
        Me.butPagoParcial.BeforeTouchSize = New System.Drawing.Size(78, 48)
        Me.butPagoParcial.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butPagoParcial.Location = New System.Drawing.Point(729, 518)
        Me.butPagoParcial.Name = "butPagoParcial"
        Me.butPagoParcial.Office2010ColorScheme = Syncfusion.Windows.Forms.Office2010Theme.Silver
        Me.butPagoParcial.Size = New System.Drawing.Size(78, 48)
        Me.butPagoParcial.TabIndex = 7
        Me.butPagoParcial.Text = "Pago Parcial"
        Me.butPagoParcial.ThemeName = "Office2010"
        Me.butPagoParcial.UseVisualStyle = True
        Me.butPagoParcial.UseVisualStyleBackColor = True
        '
        'butAlCredito
        '
        Me.butAlCredito.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butAlCredito.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Office2010
        Me.butAlCredito.BeforeTouchSize = New System.Drawing.Size(75, 48)
        Me.butAlCredito.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butAlCredito.Location = New System.Drawing.Point(649, 518)
        Me.butAlCredito.Name = "butAlCredito"
        Me.butAlCredito.Office2010ColorScheme = Syncfusion.Windows.Forms.Office2010Theme.Silver
        Me.butAlCredito.Size = New System.Drawing.Size(75, 48)
        Me.butAlCredito.TabIndex = 62
        Me.butAlCredito.Text = "Al credito"
        Me.butAlCredito.ThemeName = "Office2010"
        Me.butAlCredito.UseVisualStyle = True
        Me.butAlCredito.UseVisualStyleBackColor = True
        '
        'dgvDetalle
        '
        Me.dgvDetalle.AllowUserToAddRows = False
        Me.dgvDetalle.AllowUserToDeleteRows = False
        Me.dgvDetalle.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvDetalle.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.dgvDetalle.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvDetalle.Location = New System.Drawing.Point(1, 287)
        Me.dgvDetalle.Name = "dgvDetalle"
        Me.dgvDetalle.ReadOnly = True
        Me.dgvDetalle.RowHeadersVisible = False
        Me.dgvDetalle.RowHeadersWidth = 30
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgvDetalle.RowsDefaultCellStyle = DataGridViewCellStyle5
        Me.dgvDetalle.RowTemplate.Height = 25
        Me.dgvDetalle.Size = New System.Drawing.Size(807, 227)
        Me.dgvDetalle.TabIndex = 4
        '
        'chb10Porcent
        '
        Me.chb10Porcent.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chb10Porcent.AutoSize = True
        Me.chb10Porcent.Checked = True
        Me.chb10Porcent.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chb10Porcent.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chb10Porcent.Location = New System.Drawing.Point(77, 520)
        Me.chb10Porcent.Name = "chb10Porcent"
        Me.chb10Porcent.Size = New System.Drawing.Size(80, 44)
        Me.chb10Porcent.TabIndex = 68
        Me.chb10Porcent.Text = "Incluir" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "el 10 %"
        Me.chb10Porcent.UseVisualStyleBackColor = True
        '
        'txtCambio
        '
        Me.txtCambio.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtCambio.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCambio.Location = New System.Drawing.Point(419, 517)
        Me.txtCambio.Name = "txtCambio"
        Me.txtCambio.ReadOnly = True
        Me.txtCambio.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtCambio.Size = New System.Drawing.Size(77, 29)
        Me.txtCambio.TabIndex = 67
        Me.txtCambio.Text = "0"
        '
        'butPagoTotal
        '
        Me.butPagoTotal.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.butPagoTotal.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Office2010
        Me.butPagoTotal.BeforeTouchSize = New System.Drawing.Size(70, 48)
        Me.butPagoTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.butPagoTotal.Location = New System.Drawing.Point(5, 516)
        Me.butPagoTotal.Name = "butPagoTotal"
        Me.butPagoTotal.Office2010ColorScheme = Syncfusion.Windows.Forms.Office2010Theme.Silver
        Me.butPagoTotal.Size = New System.Drawing.Size(70, 48)
        Me.butPagoTotal.TabIndex = 57
        Me.butPagoTotal.Text = "Pago Total F5"
        Me.butPagoTotal.ThemeName = "Office2010"
        Me.butPagoTotal.UseVisualStyle = True
        Me.butPagoTotal.UseVisualStyleBackColor = True
        '
        'lblPagandoCon
        '
        Me.lblPagandoCon.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblPagandoCon.AutoSize = True
        Me.lblPagandoCon.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPagandoCon.Location = New System.Drawing.Point(311, 550)
        Me.lblPagandoCon.Name = "lblPagandoCon"
        Me.lblPagandoCon.Size = New System.Drawing.Size(108, 16)
        Me.lblPagandoCon.TabIndex = 65
        Me.lblPagandoCon.Text = "Pagando Con F3"
        '
        'dgvTotal
        '
        Me.dgvTotal.AllowUserToAddRows = False
        Me.dgvTotal.AllowUserToDeleteRows = False
        Me.dgvTotal.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvTotal.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.dgvTotal.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvTotal.Location = New System.Drawing.Point(5, 479)
        Me.dgvTotal.Name = "dgvTotal"
        Me.dgvTotal.ReadOnly = True
        Me.dgvTotal.RowHeadersVisible = False
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgvTotal.RowsDefaultCellStyle = DataGridViewCellStyle6
        Me.dgvTotal.RowTemplate.Height = 40
        Me.dgvTotal.Size = New System.Drawing.Size(801, 32)
        Me.dgvTotal.TabIndex = 3
        Me.dgvTotal.Visible = False
        '
        'lblMontoPedido
        '
        Me.lblMontoPedido.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblMontoPedido.AutoSize = True
        Me.lblMontoPedido.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMontoPedido.Location = New System.Drawing.Point(218, 550)
        Me.lblMontoPedido.Name = "lblMontoPedido"
        Me.lblMontoPedido.Size = New System.Drawing.Size(91, 16)
        Me.lblMontoPedido.TabIndex = 61
        Me.lblMontoPedido.Text = "Monto Pedido"
        '
        'txtMontoPedido
        '
        Me.txtMontoPedido.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtMontoPedido.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMontoPedido.Location = New System.Drawing.Point(225, 517)
        Me.txtMontoPedido.Name = "txtMontoPedido"
        Me.txtMontoPedido.ReadOnly = True
        Me.txtMontoPedido.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtMontoPedido.Size = New System.Drawing.Size(83, 29)
        Me.txtMontoPedido.TabIndex = 60
        Me.txtMontoPedido.Text = "0"
        '
        'txtPagandoCon
        '
        Me.txtPagandoCon.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtPagandoCon.EsUnicoCampo = ""
        Me.txtPagandoCon.EsUnicoCampoID = ""
        Me.txtPagandoCon.EsUnicoID = 0
        Me.txtPagandoCon.EsUnicoTabla = ""
        Me.txtPagandoCon.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPagandoCon.Location = New System.Drawing.Point(318, 517)
        Me.txtPagandoCon.Minimo = 0
        Me.txtPagandoCon.Modificado = False
        Me.txtPagandoCon.Name = "txtPagandoCon"
        Me.txtPagandoCon.Numerico_EsNumerico = True
        Me.txtPagandoCon.Numerico_NumeroDecimales = 0
        Me.txtPagandoCon.Numerico_SeparadorMiles = False
        Me.txtPagandoCon.Obligatorio = False
        Me.txtPagandoCon.ParametroID = 0
        Me.txtPagandoCon.Size = New System.Drawing.Size(89, 29)
        Me.txtPagandoCon.TabIndex = 70
        Me.txtPagandoCon.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtPagandoCon.ValorMaximo = 0R
        Me.txtPagandoCon.ValorMinimo = 0R
        '
        'TabPage4
        '
        Me.TabPage4.BackColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.TabPage4.Controls.Add(Me.Button1)
        Me.TabPage4.Controls.Add(Me.GroupBox1)
        Me.TabPage4.Controls.Add(Me.GroupBox2)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(812, 572)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Informacion"
        '
        'Button1
        '
        Me.Button1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button1.BeforeTouchSize = New System.Drawing.Size(69, 54)
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(457, 201)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(69, 54)
        Me.Button1.TabIndex = 105
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.butCambiarMontoDelivery)
        Me.GroupBox1.Controls.Add(Me.txtMontoDelivery)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.cboMotociclista)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.ButtonAdv1)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.txtNotas)
        Me.GroupBox1.Controls.Add(Me.butDireccion)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.txtDireccion)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.btnMinuto)
        Me.GroupBox1.Controls.Add(Me.btnHora)
        Me.GroupBox1.Controls.Add(Me.txtMin)
        Me.GroupBox1.Controls.Add(Me.txtHrs)
        Me.GroupBox1.Controls.Add(Me.btnTelefono)
        Me.GroupBox1.Controls.Add(Me.btnNit)
        Me.GroupBox1.Controls.Add(Me.btnNombreFac)
        Me.GroupBox1.Controls.Add(Me.btnNombre)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.dtpFechaEntrega)
        Me.GroupBox1.Controls.Add(Me.txtPedidoTelefono)
        Me.GroupBox1.Controls.Add(Me.txtPedidoNIT)
        Me.GroupBox1.Controls.Add(Me.txtPedidoNombreFactura)
        Me.GroupBox1.Controls.Add(Me.txtPedidoNombre)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 13)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(429, 476)
        Me.GroupBox1.TabIndex = 12
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Para Llevar"
        '
        'butCambiarMontoDelivery
        '
        Me.butCambiarMontoDelivery.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butCambiarMontoDelivery.BeforeTouchSize = New System.Drawing.Size(47, 26)
        Me.butCambiarMontoDelivery.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butCambiarMontoDelivery.ForeColor = System.Drawing.Color.Black
        Me.butCambiarMontoDelivery.Location = New System.Drawing.Point(210, 348)
        Me.butCambiarMontoDelivery.Name = "butCambiarMontoDelivery"
        Me.butCambiarMontoDelivery.Size = New System.Drawing.Size(47, 26)
        Me.butCambiarMontoDelivery.TabIndex = 62
        Me.butCambiarMontoDelivery.Text = "..."
        Me.butCambiarMontoDelivery.UseVisualStyleBackColor = True
        '
        'txtMontoDelivery
        '
        Me.txtMontoDelivery.EsUnicoCampo = ""
        Me.txtMontoDelivery.EsUnicoCampoID = ""
        Me.txtMontoDelivery.EsUnicoID = 0
        Me.txtMontoDelivery.EsUnicoTabla = ""
        Me.txtMontoDelivery.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMontoDelivery.Location = New System.Drawing.Point(122, 348)
        Me.txtMontoDelivery.MaxLength = 20
        Me.txtMontoDelivery.Minimo = 0
        Me.txtMontoDelivery.Modificado = False
        Me.txtMontoDelivery.Name = "txtMontoDelivery"
        Me.txtMontoDelivery.Numerico_EsNumerico = True
        Me.txtMontoDelivery.Numerico_NumeroDecimales = 0
        Me.txtMontoDelivery.Numerico_SeparadorMiles = False
        Me.txtMontoDelivery.Obligatorio = False
        Me.txtMontoDelivery.ParametroID = 0
        Me.txtMontoDelivery.ReadOnly = True
        Me.txtMontoDelivery.Size = New System.Drawing.Size(81, 26)
        Me.txtMontoDelivery.TabIndex = 61
        Me.txtMontoDelivery.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtMontoDelivery.ValorMaximo = 0R
        Me.txtMontoDelivery.ValorMinimo = 0R
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(10, 354)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(107, 18)
        Me.Label5.TabIndex = 60
        Me.Label5.Text = "Monto Delivery"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cboMotociclista
        '
        Me.cboMotociclista.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboMotociclista.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboMotociclista.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboMotociclista.FormattingEnabled = True
        Me.cboMotociclista.Location = New System.Drawing.Point(122, 311)
        Me.cboMotociclista.MaxLength = 100
        Me.cboMotociclista.Name = "cboMotociclista"
        Me.cboMotociclista.Size = New System.Drawing.Size(232, 28)
        Me.cboMotociclista.TabIndex = 53
        Me.cboMotociclista.Visible = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(26, 315)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(88, 18)
        Me.Label3.TabIndex = 54
        Me.Label3.Text = "Motociclista"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.Label3.Visible = False
        '
        'ButtonAdv1
        '
        Me.ButtonAdv1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonAdv1.BeforeTouchSize = New System.Drawing.Size(47, 26)
        Me.ButtonAdv1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonAdv1.ForeColor = System.Drawing.Color.Black
        Me.ButtonAdv1.Location = New System.Drawing.Point(362, 402)
        Me.ButtonAdv1.Name = "ButtonAdv1"
        Me.ButtonAdv1.Size = New System.Drawing.Size(47, 26)
        Me.ButtonAdv1.TabIndex = 44
        Me.ButtonAdv1.Text = "..."
        Me.ButtonAdv1.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(69, 410)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(48, 18)
        Me.Label1.TabIndex = 43
        Me.Label1.Text = "Notas"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtNotas
        '
        Me.txtNotas.EsUnicoCampo = ""
        Me.txtNotas.EsUnicoCampoID = ""
        Me.txtNotas.EsUnicoID = 0
        Me.txtNotas.EsUnicoTabla = ""
        Me.txtNotas.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNotas.Location = New System.Drawing.Point(122, 381)
        Me.txtNotas.MaxLength = 255
        Me.txtNotas.Minimo = 0
        Me.txtNotas.Modificado = False
        Me.txtNotas.Multiline = True
        Me.txtNotas.Name = "txtNotas"
        Me.txtNotas.Numerico_EsNumerico = False
        Me.txtNotas.Numerico_NumeroDecimales = 0
        Me.txtNotas.Numerico_SeparadorMiles = False
        Me.txtNotas.Obligatorio = False
        Me.txtNotas.ParametroID = 0
        Me.txtNotas.Size = New System.Drawing.Size(236, 73)
        Me.txtNotas.TabIndex = 42
        Me.txtNotas.ValorMaximo = 0R
        Me.txtNotas.ValorMinimo = 0R
        '
        'butDireccion
        '
        Me.butDireccion.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butDireccion.BeforeTouchSize = New System.Drawing.Size(47, 26)
        Me.butDireccion.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butDireccion.ForeColor = System.Drawing.Color.Black
        Me.butDireccion.Location = New System.Drawing.Point(363, 190)
        Me.butDireccion.Name = "butDireccion"
        Me.butDireccion.Size = New System.Drawing.Size(47, 26)
        Me.butDireccion.TabIndex = 41
        Me.butDireccion.Text = "..."
        Me.butDireccion.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(42, 196)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(71, 18)
        Me.Label4.TabIndex = 40
        Me.Label4.Text = "Direccion"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtDireccion
        '
        Me.txtDireccion.EsUnicoCampo = ""
        Me.txtDireccion.EsUnicoCampoID = ""
        Me.txtDireccion.EsUnicoID = 0
        Me.txtDireccion.EsUnicoTabla = ""
        Me.txtDireccion.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDireccion.Location = New System.Drawing.Point(118, 169)
        Me.txtDireccion.MaxLength = 255
        Me.txtDireccion.Minimo = 0
        Me.txtDireccion.Modificado = False
        Me.txtDireccion.Multiline = True
        Me.txtDireccion.Name = "txtDireccion"
        Me.txtDireccion.Numerico_EsNumerico = False
        Me.txtDireccion.Numerico_NumeroDecimales = 0
        Me.txtDireccion.Numerico_SeparadorMiles = False
        Me.txtDireccion.Obligatorio = False
        Me.txtDireccion.ParametroID = 0
        Me.txtDireccion.Size = New System.Drawing.Size(236, 73)
        Me.txtDireccion.TabIndex = 39
        Me.txtDireccion.ValorMaximo = 0R
        Me.txtDireccion.ValorMinimo = 0R
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(294, 256)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(14, 20)
        Me.Label13.TabIndex = 38
        Me.Label13.Text = ":"
        '
        'btnMinuto
        '
        Me.btnMinuto.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnMinuto.BeforeTouchSize = New System.Drawing.Size(47, 26)
        Me.btnMinuto.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMinuto.ForeColor = System.Drawing.Color.Black
        Me.btnMinuto.Location = New System.Drawing.Point(310, 279)
        Me.btnMinuto.Name = "btnMinuto"
        Me.btnMinuto.Size = New System.Drawing.Size(47, 26)
        Me.btnMinuto.TabIndex = 37
        Me.btnMinuto.Text = "..."
        Me.btnMinuto.UseVisualStyleBackColor = True
        '
        'btnHora
        '
        Me.btnHora.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnHora.BeforeTouchSize = New System.Drawing.Size(47, 26)
        Me.btnHora.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnHora.ForeColor = System.Drawing.Color.Black
        Me.btnHora.Location = New System.Drawing.Point(246, 279)
        Me.btnHora.Name = "btnHora"
        Me.btnHora.Size = New System.Drawing.Size(47, 26)
        Me.btnHora.TabIndex = 36
        Me.btnHora.Text = "..."
        Me.btnHora.UseVisualStyleBackColor = True
        '
        'txtMin
        '
        Me.txtMin.EsUnicoCampo = ""
        Me.txtMin.EsUnicoCampoID = ""
        Me.txtMin.EsUnicoID = 0
        Me.txtMin.EsUnicoTabla = ""
        Me.txtMin.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMin.Location = New System.Drawing.Point(310, 252)
        Me.txtMin.Minimo = 0
        Me.txtMin.Modificado = False
        Me.txtMin.Name = "txtMin"
        Me.txtMin.Numerico_EsNumerico = False
        Me.txtMin.Numerico_NumeroDecimales = 0
        Me.txtMin.Numerico_SeparadorMiles = False
        Me.txtMin.Obligatorio = False
        Me.txtMin.ParametroID = 0
        Me.txtMin.Size = New System.Drawing.Size(48, 26)
        Me.txtMin.TabIndex = 35
        Me.txtMin.ValorMaximo = 0R
        Me.txtMin.ValorMinimo = 0R
        '
        'txtHrs
        '
        Me.txtHrs.EsUnicoCampo = ""
        Me.txtHrs.EsUnicoCampoID = ""
        Me.txtHrs.EsUnicoID = 0
        Me.txtHrs.EsUnicoTabla = ""
        Me.txtHrs.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHrs.Location = New System.Drawing.Point(246, 252)
        Me.txtHrs.Minimo = 0
        Me.txtHrs.Modificado = False
        Me.txtHrs.Name = "txtHrs"
        Me.txtHrs.Numerico_EsNumerico = False
        Me.txtHrs.Numerico_NumeroDecimales = 0
        Me.txtHrs.Numerico_SeparadorMiles = False
        Me.txtHrs.Obligatorio = False
        Me.txtHrs.ParametroID = 0
        Me.txtHrs.Size = New System.Drawing.Size(48, 26)
        Me.txtHrs.TabIndex = 34
        Me.txtHrs.ValorMaximo = 0R
        Me.txtHrs.ValorMinimo = 0R
        '
        'btnTelefono
        '
        Me.btnTelefono.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnTelefono.BeforeTouchSize = New System.Drawing.Size(47, 26)
        Me.btnTelefono.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTelefono.ForeColor = System.Drawing.Color.Black
        Me.btnTelefono.Location = New System.Drawing.Point(260, 135)
        Me.btnTelefono.Name = "btnTelefono"
        Me.btnTelefono.Size = New System.Drawing.Size(47, 26)
        Me.btnTelefono.TabIndex = 24
        Me.btnTelefono.Text = "..."
        Me.btnTelefono.UseVisualStyleBackColor = True
        '
        'btnNit
        '
        Me.btnNit.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnNit.BeforeTouchSize = New System.Drawing.Size(47, 26)
        Me.btnNit.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNit.ForeColor = System.Drawing.Color.Black
        Me.btnNit.Location = New System.Drawing.Point(260, 98)
        Me.btnNit.Name = "btnNit"
        Me.btnNit.Size = New System.Drawing.Size(47, 26)
        Me.btnNit.TabIndex = 23
        Me.btnNit.Text = "..."
        Me.btnNit.UseVisualStyleBackColor = True
        '
        'btnNombreFac
        '
        Me.btnNombreFac.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnNombreFac.BeforeTouchSize = New System.Drawing.Size(47, 26)
        Me.btnNombreFac.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNombreFac.ForeColor = System.Drawing.Color.Black
        Me.btnNombreFac.Location = New System.Drawing.Point(361, 58)
        Me.btnNombreFac.Name = "btnNombreFac"
        Me.btnNombreFac.Size = New System.Drawing.Size(47, 26)
        Me.btnNombreFac.TabIndex = 22
        Me.btnNombreFac.Text = "..."
        Me.btnNombreFac.UseVisualStyleBackColor = True
        '
        'btnNombre
        '
        Me.btnNombre.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnNombre.BeforeTouchSize = New System.Drawing.Size(47, 26)
        Me.btnNombre.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNombre.ForeColor = System.Drawing.Color.Black
        Me.btnNombre.Location = New System.Drawing.Point(361, 22)
        Me.btnNombre.Name = "btnNombre"
        Me.btnNombre.Size = New System.Drawing.Size(47, 26)
        Me.btnNombre.TabIndex = 21
        Me.btnNombre.Text = "..."
        Me.btnNombre.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(47, 140)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(66, 18)
        Me.Label6.TabIndex = 9
        Me.Label6.Text = "Telefono"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(-1, 249)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(114, 36)
        Me.Label7.TabIndex = 8
        Me.Label7.Text = "Hora que " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "pasara a buscar"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(82, 103)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(31, 18)
        Me.Label9.TabIndex = 7
        Me.Label9.Text = "NIT"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(18, 56)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(95, 36)
        Me.Label11.TabIndex = 6
        Me.Label11.Text = "Nombre para" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "la Factura"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(51, 25)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(62, 18)
        Me.Label12.TabIndex = 5
        Me.Label12.Text = "Nombre"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'dtpFechaEntrega
        '
        Me.dtpFechaEntrega.CustomFormat = "HH:mm:ss"
        Me.dtpFechaEntrega.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpFechaEntrega.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpFechaEntrega.Location = New System.Drawing.Point(118, 254)
        Me.dtpFechaEntrega.Name = "dtpFechaEntrega"
        Me.dtpFechaEntrega.ShowUpDown = True
        Me.dtpFechaEntrega.Size = New System.Drawing.Size(118, 26)
        Me.dtpFechaEntrega.TabIndex = 4
        Me.dtpFechaEntrega.Value = New Date(2013, 7, 26, 10, 27, 0, 0)
        '
        'txtPedidoTelefono
        '
        Me.txtPedidoTelefono.EsUnicoCampo = ""
        Me.txtPedidoTelefono.EsUnicoCampoID = ""
        Me.txtPedidoTelefono.EsUnicoID = 0
        Me.txtPedidoTelefono.EsUnicoTabla = ""
        Me.txtPedidoTelefono.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPedidoTelefono.Location = New System.Drawing.Point(118, 135)
        Me.txtPedidoTelefono.MaxLength = 20
        Me.txtPedidoTelefono.Minimo = 0
        Me.txtPedidoTelefono.Modificado = False
        Me.txtPedidoTelefono.Name = "txtPedidoTelefono"
        Me.txtPedidoTelefono.Numerico_EsNumerico = False
        Me.txtPedidoTelefono.Numerico_NumeroDecimales = 0
        Me.txtPedidoTelefono.Numerico_SeparadorMiles = False
        Me.txtPedidoTelefono.Obligatorio = False
        Me.txtPedidoTelefono.ParametroID = 0
        Me.txtPedidoTelefono.Size = New System.Drawing.Size(135, 26)
        Me.txtPedidoTelefono.TabIndex = 3
        Me.txtPedidoTelefono.ValorMaximo = 0R
        Me.txtPedidoTelefono.ValorMinimo = 0R
        '
        'txtPedidoNIT
        '
        Me.txtPedidoNIT.EsUnicoCampo = ""
        Me.txtPedidoNIT.EsUnicoCampoID = ""
        Me.txtPedidoNIT.EsUnicoID = 0
        Me.txtPedidoNIT.EsUnicoTabla = ""
        Me.txtPedidoNIT.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPedidoNIT.Location = New System.Drawing.Point(118, 97)
        Me.txtPedidoNIT.MaxLength = 50
        Me.txtPedidoNIT.Minimo = 0
        Me.txtPedidoNIT.Modificado = False
        Me.txtPedidoNIT.Name = "txtPedidoNIT"
        Me.txtPedidoNIT.Numerico_EsNumerico = False
        Me.txtPedidoNIT.Numerico_NumeroDecimales = 0
        Me.txtPedidoNIT.Numerico_SeparadorMiles = False
        Me.txtPedidoNIT.Obligatorio = False
        Me.txtPedidoNIT.ParametroID = 0
        Me.txtPedidoNIT.Size = New System.Drawing.Size(135, 26)
        Me.txtPedidoNIT.TabIndex = 2
        Me.txtPedidoNIT.ValorMaximo = 0R
        Me.txtPedidoNIT.ValorMinimo = 0R
        '
        'txtPedidoNombreFactura
        '
        Me.txtPedidoNombreFactura.EsUnicoCampo = ""
        Me.txtPedidoNombreFactura.EsUnicoCampoID = ""
        Me.txtPedidoNombreFactura.EsUnicoID = 0
        Me.txtPedidoNombreFactura.EsUnicoTabla = ""
        Me.txtPedidoNombreFactura.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPedidoNombreFactura.Location = New System.Drawing.Point(118, 59)
        Me.txtPedidoNombreFactura.MaxLength = 100
        Me.txtPedidoNombreFactura.Minimo = 0
        Me.txtPedidoNombreFactura.Modificado = False
        Me.txtPedidoNombreFactura.Name = "txtPedidoNombreFactura"
        Me.txtPedidoNombreFactura.Numerico_EsNumerico = False
        Me.txtPedidoNombreFactura.Numerico_NumeroDecimales = 0
        Me.txtPedidoNombreFactura.Numerico_SeparadorMiles = False
        Me.txtPedidoNombreFactura.Obligatorio = False
        Me.txtPedidoNombreFactura.ParametroID = 0
        Me.txtPedidoNombreFactura.Size = New System.Drawing.Size(236, 26)
        Me.txtPedidoNombreFactura.TabIndex = 10
        Me.txtPedidoNombreFactura.ValorMaximo = 0R
        Me.txtPedidoNombreFactura.ValorMinimo = 0R
        '
        'txtPedidoNombre
        '
        Me.txtPedidoNombre.EsUnicoCampo = ""
        Me.txtPedidoNombre.EsUnicoCampoID = ""
        Me.txtPedidoNombre.EsUnicoID = 0
        Me.txtPedidoNombre.EsUnicoTabla = ""
        Me.txtPedidoNombre.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPedidoNombre.Location = New System.Drawing.Point(118, 21)
        Me.txtPedidoNombre.MaxLength = 100
        Me.txtPedidoNombre.Minimo = 0
        Me.txtPedidoNombre.Modificado = False
        Me.txtPedidoNombre.Name = "txtPedidoNombre"
        Me.txtPedidoNombre.Numerico_EsNumerico = False
        Me.txtPedidoNombre.Numerico_NumeroDecimales = 0
        Me.txtPedidoNombre.Numerico_SeparadorMiles = False
        Me.txtPedidoNombre.Obligatorio = False
        Me.txtPedidoNombre.ParametroID = 0
        Me.txtPedidoNombre.Size = New System.Drawing.Size(236, 26)
        Me.txtPedidoNombre.TabIndex = 0
        Me.txtPedidoNombre.ValorMaximo = 0R
        Me.txtPedidoNombre.ValorMinimo = 0R
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.butEsperandoCantidad)
        Me.GroupBox2.Controls.Add(Me.butEsperandoNombre)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.txtEsperandoCantidad)
        Me.GroupBox2.Controls.Add(Me.txtEsperandoNombre)
        Me.GroupBox2.Location = New System.Drawing.Point(7, 18)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(429, 247)
        Me.GroupBox2.TabIndex = 11
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Esperando Mesa"
        '
        'butEsperandoCantidad
        '
        Me.butEsperandoCantidad.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butEsperandoCantidad.BeforeTouchSize = New System.Drawing.Size(47, 26)
        Me.butEsperandoCantidad.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butEsperandoCantidad.ForeColor = System.Drawing.Color.Black
        Me.butEsperandoCantidad.Location = New System.Drawing.Point(207, 100)
        Me.butEsperandoCantidad.Name = "butEsperandoCantidad"
        Me.butEsperandoCantidad.Size = New System.Drawing.Size(47, 26)
        Me.butEsperandoCantidad.TabIndex = 21
        Me.butEsperandoCantidad.Text = "..."
        Me.butEsperandoCantidad.UseVisualStyleBackColor = True
        '
        'butEsperandoNombre
        '
        Me.butEsperandoNombre.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butEsperandoNombre.BeforeTouchSize = New System.Drawing.Size(47, 26)
        Me.butEsperandoNombre.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butEsperandoNombre.ForeColor = System.Drawing.Color.Black
        Me.butEsperandoNombre.Location = New System.Drawing.Point(374, 48)
        Me.butEsperandoNombre.Name = "butEsperandoNombre"
        Me.butEsperandoNombre.Size = New System.Drawing.Size(47, 26)
        Me.butEsperandoNombre.TabIndex = 20
        Me.butEsperandoNombre.Text = "..."
        Me.butEsperandoNombre.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(44, 93)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(72, 36)
        Me.Label8.TabIndex = 7
        Me.Label8.Text = "Cantidad" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Personas"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(6, 51)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(113, 18)
        Me.Label10.TabIndex = 5
        Me.Label10.Text = "Nombre Familia"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtEsperandoCantidad
        '
        Me.txtEsperandoCantidad.EsUnicoCampo = ""
        Me.txtEsperandoCantidad.EsUnicoCampoID = ""
        Me.txtEsperandoCantidad.EsUnicoID = 0
        Me.txtEsperandoCantidad.EsUnicoTabla = ""
        Me.txtEsperandoCantidad.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEsperandoCantidad.Location = New System.Drawing.Point(121, 100)
        Me.txtEsperandoCantidad.Minimo = 0
        Me.txtEsperandoCantidad.Modificado = False
        Me.txtEsperandoCantidad.Name = "txtEsperandoCantidad"
        Me.txtEsperandoCantidad.Numerico_EsNumerico = False
        Me.txtEsperandoCantidad.Numerico_NumeroDecimales = 0
        Me.txtEsperandoCantidad.Numerico_SeparadorMiles = False
        Me.txtEsperandoCantidad.Obligatorio = False
        Me.txtEsperandoCantidad.ParametroID = 0
        Me.txtEsperandoCantidad.Size = New System.Drawing.Size(69, 26)
        Me.txtEsperandoCantidad.TabIndex = 2
        Me.txtEsperandoCantidad.ValorMaximo = 0R
        Me.txtEsperandoCantidad.ValorMinimo = 0R
        '
        'txtEsperandoNombre
        '
        Me.txtEsperandoNombre.EsUnicoCampo = ""
        Me.txtEsperandoNombre.EsUnicoCampoID = ""
        Me.txtEsperandoNombre.EsUnicoID = 0
        Me.txtEsperandoNombre.EsUnicoTabla = ""
        Me.txtEsperandoNombre.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEsperandoNombre.Location = New System.Drawing.Point(121, 48)
        Me.txtEsperandoNombre.Minimo = 0
        Me.txtEsperandoNombre.Modificado = False
        Me.txtEsperandoNombre.Name = "txtEsperandoNombre"
        Me.txtEsperandoNombre.Numerico_EsNumerico = False
        Me.txtEsperandoNombre.Numerico_NumeroDecimales = 0
        Me.txtEsperandoNombre.Numerico_SeparadorMiles = False
        Me.txtEsperandoNombre.Obligatorio = False
        Me.txtEsperandoNombre.ParametroID = 0
        Me.txtEsperandoNombre.Size = New System.Drawing.Size(236, 26)
        Me.txtEsperandoNombre.TabIndex = 0
        Me.txtEsperandoNombre.ValorMaximo = 0R
        Me.txtEsperandoNombre.ValorMinimo = 0R
        '
        'butRemoveAll
        '
        Me.butRemoveAll.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Office2010
        Me.butRemoveAll.BeforeTouchSize = New System.Drawing.Size(51, 61)
        Me.butRemoveAll.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butRemoveAll.Location = New System.Drawing.Point(8, 348)
        Me.butRemoveAll.Name = "butRemoveAll"
        Me.butRemoveAll.Office2010ColorScheme = Syncfusion.Windows.Forms.Office2010Theme.Silver
        Me.butRemoveAll.Size = New System.Drawing.Size(51, 61)
        Me.butRemoveAll.TabIndex = 171
        Me.butRemoveAll.Text = "<<"
        Me.butRemoveAll.ThemeName = "Office2010"
        Me.butRemoveAll.UseVisualStyle = True
        Me.butRemoveAll.UseVisualStyleBackColor = True
        '
        'butRemoveOne
        '
        Me.butRemoveOne.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Office2010
        Me.butRemoveOne.BeforeTouchSize = New System.Drawing.Size(51, 61)
        Me.butRemoveOne.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butRemoveOne.Location = New System.Drawing.Point(8, 233)
        Me.butRemoveOne.Name = "butRemoveOne"
        Me.butRemoveOne.Office2010ColorScheme = Syncfusion.Windows.Forms.Office2010Theme.Silver
        Me.butRemoveOne.Size = New System.Drawing.Size(51, 61)
        Me.butRemoveOne.TabIndex = 170
        Me.butRemoveOne.Text = "<"
        Me.butRemoveOne.ThemeName = "Office2010"
        Me.butRemoveOne.UseVisualStyle = True
        Me.butRemoveOne.UseVisualStyleBackColor = True
        '
        'butAddOne
        '
        Me.butAddOne.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Office2010
        Me.butAddOne.BeforeTouchSize = New System.Drawing.Size(51, 61)
        Me.butAddOne.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butAddOne.Location = New System.Drawing.Point(8, 165)
        Me.butAddOne.Name = "butAddOne"
        Me.butAddOne.Office2010ColorScheme = Syncfusion.Windows.Forms.Office2010Theme.Silver
        Me.butAddOne.Size = New System.Drawing.Size(51, 61)
        Me.butAddOne.TabIndex = 169
        Me.butAddOne.Text = ">"
        Me.butAddOne.ThemeName = "Office2010"
        Me.butAddOne.UseVisualStyle = True
        Me.butAddOne.UseVisualStyleBackColor = True
        '
        'frmOrdenesPedidoExpress
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.BorderColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.BorderThickness = 3
        Me.CaptionBarColor = System.Drawing.Color.FromArgb(CType(CType(5, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(63, Byte), Integer))
        Me.CaptionFont = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CaptionForeColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(1350, 714)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmOrdenesPedidoExpress"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Orden de Pedido"
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.Panel2.PerformLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.dgvTiposProductos, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvMesas, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        CType(Me.dgvPedido, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvDetalle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvTotal, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage4.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
