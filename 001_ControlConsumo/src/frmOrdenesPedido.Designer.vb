Partial Class frmOrdenesPedido
    Inherits Syncfusion.Windows.Forms.MetroForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmOrdenesPedido))
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle25 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.PtoSerial = New System.IO.Ports.SerialPort(Me.components)
        Me.timSemaforoReglas = New System.Windows.Forms.Timer(Me.components)
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.dgvFamilia = New System.Windows.Forms.DataGridView()
        Me.lbProductos = New System.Windows.Forms.ListBox()
        Me.dgvTiposProductos = New System.Windows.Forms.DataGridView()
        Me.butUp = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.butDown = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.MiMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.butOcultarProductos = New System.Windows.Forms.ToolStripMenuItem()
        Me.butMostrarProductos = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.butMeterGastos = New System.Windows.Forms.ToolStripMenuItem()
        Me.butVerCuentas = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.butReporteFacturas = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmPonerDescripcion = New System.Windows.Forms.ToolStripMenuItem()
        Me.lblTipoEnvio = New System.Windows.Forms.Label()
        Me.chbEnMesa = New System.Windows.Forms.CheckBox()
        Me.dtpFechaEntrega = New System.Windows.Forms.DateTimePicker()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.butCliente = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.LblOrden = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.pbWelravio = New System.Windows.Forms.PictureBox()
        Me.butBuscarProducto = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.butCalendario = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.txtProducto = New System.Windows.Forms.TextBox()
        Me.butenEspera = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.pbSemaforo = New System.Windows.Forms.PictureBox()
        Me.chbSopaEnTaper = New System.Windows.Forms.CheckBox()
        Me.chbTodoSeparado = New System.Windows.Forms.CheckBox()
        Me.butPedidoLlevar = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.chbImprimir = New System.Windows.Forms.CheckBox()
        Me.butImprimirCuenta = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.lblMesa = New System.Windows.Forms.Label()
        Me.txtMesa = New System.Windows.Forms.TextBox()
        Me.butEnviar = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.dgvPedido = New System.Windows.Forms.DataGridView()
        Me.txtMontoPedido = New System.Windows.Forms.TextBox()
        Me.txtCambio = New System.Windows.Forms.TextBox()
        Me.butAlCredito = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.butPagoalcontado = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.lblCambio = New System.Windows.Forms.Label()
        Me.lblPagandoCon = New System.Windows.Forms.Label()
        Me.lblMontoPedido = New System.Windows.Forms.Label()
        Me.lblDelivery2 = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.butCortesia = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtCambio2 = New System.Windows.Forms.TextBox()
        Me.chb10Porcent = New System.Windows.Forms.CheckBox()
        Me.lblMontoTotal = New System.Windows.Forms.Label()
        Me.butPagoTotal = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.txtTotal = New System.Windows.Forms.TextBox()
        Me.dgvTotal = New System.Windows.Forms.DataGridView()
        Me.butCuentaAlcredito = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.dgvDetalle = New System.Windows.Forms.DataGridView()
        Me.butSepararCuenta = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.butCambiarMesa = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.butPagoParcial = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.butEnviarMensajeMoto = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.butCancelarPedido = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.butCorreoHotmail = New System.Windows.Forms.Button()
        Me.butcorreoGmail = New System.Windows.Forms.Button()
        Me.butPedirMoto = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.butDehacerPago = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.butCambiarMontoDelivery = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.ButtonAdv1 = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.butDireccion = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.btnMinuto = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.btnHora = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.btnTelefono = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.btnNit = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.btnNombreFac = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.btnNombre = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.dtpPasaraAbuscar = New System.Windows.Forms.DateTimePicker()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.butEsperandoCantidad = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.butEsperandoNombre = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.lblCliente = New System.Windows.Forms.Label()
        Me.butRemoveAll = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.butRemoveOne = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.butAddOne = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.butFactura = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.butFidelizacion = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.butAbrirCaja = New System.Windows.Forms.ToolStripMenuItem()
        Me.txtObservaciones = New ControlConsumo.CuadroDeTexto()
        Me.cboCliente = New ControlConsumo.ComboSYBEMEX()
        Me.CuadroDeTexto1 = New ControlConsumo.CuadroDeTexto()
        Me.txtPagandoCon = New ControlConsumo.CuadroDeTexto()
        Me.txtMontoDelivery2 = New ControlConsumo.CuadroDeTexto()
        Me.txtMontoDelivery = New ControlConsumo.CuadroDeTexto()
        Me.txtNotas = New ControlConsumo.CuadroDeTexto()
        Me.cboMotociclista = New ControlConsumo.ComboSYBEMEX()
        Me.txtDireccion = New ControlConsumo.CuadroDeTexto()
        Me.txtMin = New ControlConsumo.CuadroDeTexto()
        Me.txtHrs = New ControlConsumo.CuadroDeTexto()
        Me.txtPedidoTelefono = New ControlConsumo.CuadroDeTexto()
        Me.txtPedidoNIT = New ControlConsumo.CuadroDeTexto()
        Me.txtPedidoEmail = New ControlConsumo.CuadroDeTexto()
        Me.txtPedidoNombreFactura = New ControlConsumo.CuadroDeTexto()
        Me.txtPedidoNombre = New ControlConsumo.CuadroDeTexto()
        Me.txtEsperandoCantidad = New ControlConsumo.CuadroDeTexto()
        Me.txtEsperandoNombre = New ControlConsumo.CuadroDeTexto()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.dgvFamilia, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvTiposProductos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MiMenu.SuspendLayout()
        CType(Me.pbWelravio, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbSemaforo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.dgvPedido, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        CType(Me.dgvTotal, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        CType(Me.dgvDetalle, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage4.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'PtoSerial
        '
        Me.PtoSerial.BaudRate = 4800
        '
        'timSemaforoReglas
        '
        Me.timSemaforoReglas.Interval = 180000
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.dgvFamilia)
        Me.SplitContainer1.Panel1.Controls.Add(Me.lbProductos)
        Me.SplitContainer1.Panel1.Controls.Add(Me.dgvTiposProductos)
        Me.SplitContainer1.Panel1.Controls.Add(Me.butUp)
        Me.SplitContainer1.Panel1.Controls.Add(Me.butDown)
        Me.SplitContainer1.Panel1MinSize = 0
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.ContextMenuStrip = Me.MiMenu
        Me.SplitContainer1.Panel2.Controls.Add(Me.lblTipoEnvio)
        Me.SplitContainer1.Panel2.Controls.Add(Me.chbEnMesa)
        Me.SplitContainer1.Panel2.Controls.Add(Me.dtpFechaEntrega)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label15)
        Me.SplitContainer1.Panel2.Controls.Add(Me.butCliente)
        Me.SplitContainer1.Panel2.Controls.Add(Me.ListBox1)
        Me.SplitContainer1.Panel2.Controls.Add(Me.LblOrden)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label3)
        Me.SplitContainer1.Panel2.Controls.Add(Me.txtObservaciones)
        Me.SplitContainer1.Panel2.Controls.Add(Me.pbWelravio)
        Me.SplitContainer1.Panel2.Controls.Add(Me.cboCliente)
        Me.SplitContainer1.Panel2.Controls.Add(Me.butBuscarProducto)
        Me.SplitContainer1.Panel2.Controls.Add(Me.butCalendario)
        Me.SplitContainer1.Panel2.Controls.Add(Me.txtProducto)
        Me.SplitContainer1.Panel2.Controls.Add(Me.butenEspera)
        Me.SplitContainer1.Panel2.Controls.Add(Me.pbSemaforo)
        Me.SplitContainer1.Panel2.Controls.Add(Me.CuadroDeTexto1)
        Me.SplitContainer1.Panel2.Controls.Add(Me.chbSopaEnTaper)
        Me.SplitContainer1.Panel2.Controls.Add(Me.chbTodoSeparado)
        Me.SplitContainer1.Panel2.Controls.Add(Me.butPedidoLlevar)
        Me.SplitContainer1.Panel2.Controls.Add(Me.chbImprimir)
        Me.SplitContainer1.Panel2.Controls.Add(Me.butImprimirCuenta)
        Me.SplitContainer1.Panel2.Controls.Add(Me.lblMesa)
        Me.SplitContainer1.Panel2.Controls.Add(Me.txtMesa)
        Me.SplitContainer1.Panel2.Controls.Add(Me.butEnviar)
        Me.SplitContainer1.Panel2.Controls.Add(Me.TabControl1)
        Me.SplitContainer1.Panel2.Controls.Add(Me.lblCliente)
        Me.SplitContainer1.Panel2.Controls.Add(Me.butRemoveAll)
        Me.SplitContainer1.Panel2.Controls.Add(Me.butRemoveOne)
        Me.SplitContainer1.Panel2.Controls.Add(Me.butAddOne)
        Me.SplitContainer1.Panel2.Controls.Add(Me.butFactura)
        Me.SplitContainer1.Panel2.Controls.Add(Me.butFidelizacion)
        Me.SplitContainer1.Panel2MinSize = 625
        Me.SplitContainer1.Size = New System.Drawing.Size(1341, 731)
        Me.SplitContainer1.SplitterDistance = 417
        Me.SplitContainer1.TabIndex = 0
        '
        'dgvFamilia
        '
        Me.dgvFamilia.AllowUserToAddRows = False
        Me.dgvFamilia.AllowUserToDeleteRows = False
        Me.dgvFamilia.AllowUserToResizeColumns = False
        Me.dgvFamilia.AllowUserToResizeRows = False
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(249, Byte), Integer))
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.Color.Turquoise
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvFamilia.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle4
        Me.dgvFamilia.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvFamilia.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvFamilia.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.dgvFamilia.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvFamilia.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleHorizontal
        Me.dgvFamilia.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(25, Byte), Integer), CType(CType(72, Byte), Integer))
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvFamilia.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.dgvFamilia.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvFamilia.ColumnHeadersVisible = False
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.Turquoise
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvFamilia.DefaultCellStyle = DataGridViewCellStyle1
        Me.dgvFamilia.EnableHeadersVisualStyles = False
        Me.dgvFamilia.GridColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.dgvFamilia.Location = New System.Drawing.Point(3, 4)
        Me.dgvFamilia.MultiSelect = False
        Me.dgvFamilia.Name = "dgvFamilia"
        Me.dgvFamilia.ReadOnly = True
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvFamilia.RowHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvFamilia.RowHeadersVisible = False
        Me.dgvFamilia.RowHeadersWidth = 51
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgvFamilia.RowsDefaultCellStyle = DataGridViewCellStyle6
        Me.dgvFamilia.RowTemplate.Height = 35
        Me.dgvFamilia.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgvFamilia.Size = New System.Drawing.Size(411, 46)
        Me.dgvFamilia.TabIndex = 73
        '
        'lbProductos
        '
        Me.lbProductos.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbProductos.BackColor = System.Drawing.SystemColors.Control
        Me.lbProductos.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbProductos.FormattingEnabled = True
        Me.lbProductos.ItemHeight = 24
        Me.lbProductos.Location = New System.Drawing.Point(3, 197)
        Me.lbProductos.Name = "lbProductos"
        Me.lbProductos.Size = New System.Drawing.Size(411, 508)
        Me.lbProductos.TabIndex = 69
        '
        'dgvTiposProductos
        '
        Me.dgvTiposProductos.AllowUserToAddRows = False
        Me.dgvTiposProductos.AllowUserToDeleteRows = False
        Me.dgvTiposProductos.AllowUserToResizeColumns = False
        Me.dgvTiposProductos.AllowUserToResizeRows = False
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(249, Byte), Integer))
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.Color.SteelBlue
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvTiposProductos.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle7
        Me.dgvTiposProductos.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvTiposProductos.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvTiposProductos.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.dgvTiposProductos.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvTiposProductos.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleHorizontal
        Me.dgvTiposProductos.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(25, Byte), Integer), CType(CType(72, Byte), Integer))
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.Color.White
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
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.Color.SteelBlue
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvTiposProductos.DefaultCellStyle = DataGridViewCellStyle9
        Me.dgvTiposProductos.EnableHeadersVisualStyles = False
        Me.dgvTiposProductos.GridColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.dgvTiposProductos.Location = New System.Drawing.Point(3, 56)
        Me.dgvTiposProductos.MultiSelect = False
        Me.dgvTiposProductos.Name = "dgvTiposProductos"
        Me.dgvTiposProductos.ReadOnly = True
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle13.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle13.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle13.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle13.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle13.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvTiposProductos.RowHeadersDefaultCellStyle = DataGridViewCellStyle13
        Me.dgvTiposProductos.RowHeadersVisible = False
        Me.dgvTiposProductos.RowHeadersWidth = 51
        DataGridViewCellStyle14.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgvTiposProductos.RowsDefaultCellStyle = DataGridViewCellStyle14
        Me.dgvTiposProductos.RowTemplate.Height = 35
        Me.dgvTiposProductos.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgvTiposProductos.Size = New System.Drawing.Size(411, 137)
        Me.dgvTiposProductos.TabIndex = 72
        '
        'butUp
        '
        Me.butUp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butUp.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Metro
        Me.butUp.BackgroundImage = CType(resources.GetObject("butUp.BackgroundImage"), System.Drawing.Image)
        Me.butUp.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.butUp.BeforeTouchSize = New System.Drawing.Size(124, 28)
        Me.butUp.BorderStyleAdv = Syncfusion.Windows.Forms.ButtonAdvBorderStyle.ThreeD
        Me.butUp.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butUp.Location = New System.Drawing.Point(266, 698)
        Me.butUp.Name = "butUp"
        Me.butUp.Office2010ColorScheme = Syncfusion.Windows.Forms.Office2010Theme.Blue
        Me.butUp.Size = New System.Drawing.Size(124, 28)
        Me.butUp.TabIndex = 71
        Me.butUp.ThemeName = "Office2010"
        Me.butUp.UseVisualStyle = True
        Me.butUp.UseVisualStyleBackColor = True
        '
        'butDown
        '
        Me.butDown.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butDown.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Metro
        Me.butDown.BackgroundImage = CType(resources.GetObject("butDown.BackgroundImage"), System.Drawing.Image)
        Me.butDown.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.butDown.BeforeTouchSize = New System.Drawing.Size(248, 28)
        Me.butDown.BorderStyleAdv = Syncfusion.Windows.Forms.ButtonAdvBorderStyle.ThreeD
        Me.butDown.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butDown.Location = New System.Drawing.Point(12, 698)
        Me.butDown.Name = "butDown"
        Me.butDown.Office2010ColorScheme = Syncfusion.Windows.Forms.Office2010Theme.Blue
        Me.butDown.Size = New System.Drawing.Size(248, 28)
        Me.butDown.TabIndex = 70
        Me.butDown.ThemeName = "Office2010"
        Me.butDown.UseVisualStyle = True
        Me.butDown.UseVisualStyleBackColor = True
        '
        'MiMenu
        '
        Me.MiMenu.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.MiMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.butOcultarProductos, Me.butMostrarProductos, Me.ToolStripSeparator2, Me.butMeterGastos, Me.butVerCuentas, Me.ToolStripSeparator1, Me.butReporteFacturas, Me.tsmPonerDescripcion, Me.butAbrirCaja})
        Me.MiMenu.Name = "MiMenu"
        Me.MiMenu.ShowImageMargin = False
        Me.MiMenu.Size = New System.Drawing.Size(148, 170)
        '
        'butOcultarProductos
        '
        Me.butOcultarProductos.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.butOcultarProductos.Name = "butOcultarProductos"
        Me.butOcultarProductos.Size = New System.Drawing.Size(147, 22)
        Me.butOcultarProductos.Text = "Ocultar Productos"
        '
        'butMostrarProductos
        '
        Me.butMostrarProductos.Name = "butMostrarProductos"
        Me.butMostrarProductos.Size = New System.Drawing.Size(147, 22)
        Me.butMostrarProductos.Text = "Mostrar Productos"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(144, 6)
        '
        'butMeterGastos
        '
        Me.butMeterGastos.Name = "butMeterGastos"
        Me.butMeterGastos.Size = New System.Drawing.Size(147, 22)
        Me.butMeterGastos.Text = "Meter Gastos"
        '
        'butVerCuentas
        '
        Me.butVerCuentas.Name = "butVerCuentas"
        Me.butVerCuentas.Size = New System.Drawing.Size(147, 22)
        Me.butVerCuentas.Text = "Ver Cuentas"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(144, 6)
        '
        'butReporteFacturas
        '
        Me.butReporteFacturas.Name = "butReporteFacturas"
        Me.butReporteFacturas.Size = New System.Drawing.Size(147, 22)
        Me.butReporteFacturas.Text = "Reporte Facturas"
        Me.butReporteFacturas.Visible = False
        '
        'tsmPonerDescripcion
        '
        Me.tsmPonerDescripcion.Name = "tsmPonerDescripcion"
        Me.tsmPonerDescripcion.Size = New System.Drawing.Size(147, 22)
        Me.tsmPonerDescripcion.Text = "Poner Descripción"
        Me.tsmPonerDescripcion.Visible = False
        '
        'lblTipoEnvio
        '
        Me.lblTipoEnvio.AutoSize = True
        Me.lblTipoEnvio.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTipoEnvio.Location = New System.Drawing.Point(180, 69)
        Me.lblTipoEnvio.Name = "lblTipoEnvio"
        Me.lblTipoEnvio.Size = New System.Drawing.Size(114, 25)
        Me.lblTipoEnvio.TabIndex = 191
        Me.lblTipoEnvio.Text = "Tipo Envio"
        '
        'chbEnMesa
        '
        Me.chbEnMesa.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chbEnMesa.AutoSize = True
        Me.chbEnMesa.Checked = True
        Me.chbEnMesa.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chbEnMesa.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chbEnMesa.Location = New System.Drawing.Point(299, 30)
        Me.chbEnMesa.Name = "chbEnMesa"
        Me.chbEnMesa.Size = New System.Drawing.Size(213, 28)
        Me.chbEnMesa.TabIndex = 173
        Me.chbEnMesa.Text = "Servir en la Mesa (F7)"
        Me.chbEnMesa.UseVisualStyleBackColor = True
        Me.chbEnMesa.Visible = False
        '
        'dtpFechaEntrega
        '
        Me.dtpFechaEntrega.CalendarFont = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpFechaEntrega.CustomFormat = "dd/MM/yyyy"
        Me.dtpFechaEntrega.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpFechaEntrega.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpFechaEntrega.Location = New System.Drawing.Point(443, 61)
        Me.dtpFechaEntrega.Name = "dtpFechaEntrega"
        Me.dtpFechaEntrega.Size = New System.Drawing.Size(111, 22)
        Me.dtpFechaEntrega.TabIndex = 188
        Me.dtpFechaEntrega.Visible = False
        '
        'Label15
        '
        Me.Label15.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Red
        Me.Label15.Location = New System.Drawing.Point(699, 44)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(24, 20)
        Me.Label15.TabIndex = 190
        Me.Label15.Text = "..."
        Me.Label15.Visible = False
        '
        'butCliente
        '
        Me.butCliente.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butCliente.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Metro
        Me.butCliente.BeforeTouchSize = New System.Drawing.Size(38, 35)
        Me.butCliente.Location = New System.Drawing.Point(879, 6)
        Me.butCliente.Name = "butCliente"
        Me.butCliente.Office2010ColorScheme = Syncfusion.Windows.Forms.Office2010Theme.Blue
        Me.butCliente.Size = New System.Drawing.Size(38, 35)
        Me.butCliente.TabIndex = 171
        Me.butCliente.Text = "..."
        Me.butCliente.ThemeName = "Office2010"
        Me.butCliente.UseVisualStyle = True
        Me.butCliente.UseVisualStyleBackColor = True
        '
        'ListBox1
        '
        Me.ListBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.ItemHeight = 20
        Me.ListBox1.Location = New System.Drawing.Point(2, 342)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(410, 24)
        Me.ListBox1.TabIndex = 186
        Me.ListBox1.Visible = False
        '
        'LblOrden
        '
        Me.LblOrden.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LblOrden.AutoSize = True
        Me.LblOrden.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblOrden.Location = New System.Drawing.Point(758, 83)
        Me.LblOrden.Name = "LblOrden"
        Me.LblOrden.Size = New System.Drawing.Size(0, 20)
        Me.LblOrden.TabIndex = 72
        Me.LblOrden.Visible = False
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(355, 66)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(85, 13)
        Me.Label3.TabIndex = 187
        Me.Label3.Text = "NRO"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.Label3.Visible = False
        '
        'pbWelravio
        '
        Me.pbWelravio.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pbWelravio.BackgroundImage = My.Resources.Welravio
        Me.pbWelravio.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pbWelravio.Location = New System.Drawing.Point(818, 39)
        Me.pbWelravio.Name = "pbWelravio"
        Me.pbWelravio.Size = New System.Drawing.Size(99, 65)
        Me.pbWelravio.TabIndex = 184
        Me.pbWelravio.TabStop = False
        '
        'butBuscarProducto
        '
        Me.butBuscarProducto.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Metro
        Me.butBuscarProducto.BackColor = System.Drawing.Color.FromArgb(CType(CType(22, Byte), Integer), CType(CType(165, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.butBuscarProducto.BeforeTouchSize = New System.Drawing.Size(65, 49)
        Me.butBuscarProducto.BorderStyleAdv = Syncfusion.Windows.Forms.ButtonAdvBorderStyle.ThreeD
        Me.butBuscarProducto.ComboEditBackColor = System.Drawing.Color.Silver
        Me.butBuscarProducto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butBuscarProducto.Location = New System.Drawing.Point(2, 468)
        Me.butBuscarProducto.Name = "butBuscarProducto"
        Me.butBuscarProducto.Office2010ColorScheme = Syncfusion.Windows.Forms.Office2010Theme.Blue
        Me.butBuscarProducto.Size = New System.Drawing.Size(65, 49)
        Me.butBuscarProducto.TabIndex = 183
        Me.butBuscarProducto.Text = "Buscar (F11)"
        Me.butBuscarProducto.ThemeName = "Office2010"
        Me.butBuscarProducto.UseVisualStyle = True
        Me.butBuscarProducto.UseVisualStyleBackColor = True
        '
        'butCalendario
        '
        Me.butCalendario.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Metro
        Me.butCalendario.BackColor = System.Drawing.Color.FromArgb(CType(CType(22, Byte), Integer), CType(CType(165, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.butCalendario.BeforeTouchSize = New System.Drawing.Size(59, 59)
        Me.butCalendario.BorderStyleAdv = Syncfusion.Windows.Forms.ButtonAdvBorderStyle.ThreeD
        Me.butCalendario.ComboEditBackColor = System.Drawing.Color.Silver
        Me.butCalendario.Image = CType(resources.GetObject("butCalendario.Image"), System.Drawing.Image)
        Me.butCalendario.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.butCalendario.Location = New System.Drawing.Point(5, 468)
        Me.butCalendario.Name = "butCalendario"
        Me.butCalendario.Office2010ColorScheme = Syncfusion.Windows.Forms.Office2010Theme.Blue
        Me.butCalendario.Size = New System.Drawing.Size(59, 59)
        Me.butCalendario.TabIndex = 182
        Me.butCalendario.ThemeName = "Office2010"
        Me.butCalendario.UseVisualStyle = True
        Me.butCalendario.UseVisualStyleBackColor = True
        Me.butCalendario.Visible = False
        '
        'txtProducto
        '
        Me.txtProducto.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtProducto.Location = New System.Drawing.Point(2, 315)
        Me.txtProducto.Name = "txtProducto"
        Me.txtProducto.Size = New System.Drawing.Size(66, 26)
        Me.txtProducto.TabIndex = 160
        '
        'butenEspera
        '
        Me.butenEspera.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Metro
        Me.butenEspera.BackColor = System.Drawing.Color.FromArgb(CType(CType(22, Byte), Integer), CType(CType(165, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.butenEspera.BeforeTouchSize = New System.Drawing.Size(59, 55)
        Me.butenEspera.BorderStyleAdv = Syncfusion.Windows.Forms.ButtonAdvBorderStyle.ThreeD
        Me.butenEspera.ComboEditBackColor = System.Drawing.Color.Silver
        Me.butenEspera.Location = New System.Drawing.Point(5, 493)
        Me.butenEspera.Name = "butenEspera"
        Me.butenEspera.Office2010ColorScheme = Syncfusion.Windows.Forms.Office2010Theme.Blue
        Me.butenEspera.Size = New System.Drawing.Size(59, 55)
        Me.butenEspera.TabIndex = 181
        Me.butenEspera.Text = "Poner en Espera"
        Me.butenEspera.ThemeName = "Office2010"
        Me.butenEspera.UseVisualStyle = True
        Me.butenEspera.UseVisualStyleBackColor = True
        '
        'pbSemaforo
        '
        Me.pbSemaforo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.pbSemaforo.BackgroundImage = My.Resources.SemafaroVerde
        Me.pbSemaforo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pbSemaforo.Location = New System.Drawing.Point(0, 665)
        Me.pbSemaforo.Name = "pbSemaforo"
        Me.pbSemaforo.Size = New System.Drawing.Size(66, 65)
        Me.pbSemaforo.TabIndex = 180
        Me.pbSemaforo.TabStop = False
        '
        'chbSopaEnTaper
        '
        Me.chbSopaEnTaper.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chbSopaEnTaper.AutoSize = True
        Me.chbSopaEnTaper.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chbSopaEnTaper.Location = New System.Drawing.Point(555, 66)
        Me.chbSopaEnTaper.Name = "chbSopaEnTaper"
        Me.chbSopaEnTaper.Size = New System.Drawing.Size(129, 24)
        Me.chbSopaEnTaper.TabIndex = 178
        Me.chbSopaEnTaper.Text = "Sopa en taper"
        Me.chbSopaEnTaper.UseVisualStyleBackColor = True
        Me.chbSopaEnTaper.Visible = False
        '
        'chbTodoSeparado
        '
        Me.chbTodoSeparado.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chbTodoSeparado.AutoSize = True
        Me.chbTodoSeparado.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chbTodoSeparado.Location = New System.Drawing.Point(409, 65)
        Me.chbTodoSeparado.Name = "chbTodoSeparado"
        Me.chbTodoSeparado.Size = New System.Drawing.Size(138, 24)
        Me.chbTodoSeparado.TabIndex = 177
        Me.chbTodoSeparado.Text = "Todo Separado"
        Me.chbTodoSeparado.UseVisualStyleBackColor = True
        Me.chbTodoSeparado.Visible = False
        '
        'butPedidoLlevar
        '
        Me.butPedidoLlevar.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Metro
        Me.butPedidoLlevar.BackColor = System.Drawing.Color.FromArgb(CType(CType(22, Byte), Integer), CType(CType(165, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.butPedidoLlevar.BeforeTouchSize = New System.Drawing.Size(59, 43)
        Me.butPedidoLlevar.BorderStyleAdv = Syncfusion.Windows.Forms.ButtonAdvBorderStyle.ThreeD
        Me.butPedidoLlevar.ComboEditBackColor = System.Drawing.Color.Silver
        Me.butPedidoLlevar.Location = New System.Drawing.Point(5, 421)
        Me.butPedidoLlevar.Name = "butPedidoLlevar"
        Me.butPedidoLlevar.Office2010ColorScheme = Syncfusion.Windows.Forms.Office2010Theme.Blue
        Me.butPedidoLlevar.Size = New System.Drawing.Size(59, 43)
        Me.butPedidoLlevar.TabIndex = 175
        Me.butPedidoLlevar.Text = "Pedidos"
        Me.butPedidoLlevar.ThemeName = "Office2010"
        Me.butPedidoLlevar.UseVisualStyle = True
        Me.butPedidoLlevar.UseVisualStyleBackColor = True
        Me.butPedidoLlevar.Visible = False
        '
        'chbImprimir
        '
        Me.chbImprimir.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chbImprimir.AutoSize = True
        Me.chbImprimir.Checked = True
        Me.chbImprimir.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chbImprimir.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chbImprimir.Location = New System.Drawing.Point(660, 79)
        Me.chbImprimir.Name = "chbImprimir"
        Me.chbImprimir.Size = New System.Drawing.Size(84, 24)
        Me.chbImprimir.TabIndex = 172
        Me.chbImprimir.Text = "Imprimir"
        Me.chbImprimir.UseVisualStyleBackColor = True
        '
        'butImprimirCuenta
        '
        Me.butImprimirCuenta.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Metro
        Me.butImprimirCuenta.BackColor = System.Drawing.Color.FromArgb(CType(CType(22, Byte), Integer), CType(CType(165, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.butImprimirCuenta.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.butImprimirCuenta.BeforeTouchSize = New System.Drawing.Size(60, 66)
        Me.butImprimirCuenta.BorderStyleAdv = Syncfusion.Windows.Forms.ButtonAdvBorderStyle.ThreeD
        Me.butImprimirCuenta.ComboEditBackColor = System.Drawing.Color.Silver
        Me.butImprimirCuenta.Image = CType(resources.GetObject("butImprimirCuenta.Image"), System.Drawing.Image)
        Me.butImprimirCuenta.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.butImprimirCuenta.Location = New System.Drawing.Point(5, 5)
        Me.butImprimirCuenta.Name = "butImprimirCuenta"
        Me.butImprimirCuenta.Office2010ColorScheme = Syncfusion.Windows.Forms.Office2010Theme.Blue
        Me.butImprimirCuenta.Size = New System.Drawing.Size(60, 66)
        Me.butImprimirCuenta.TabIndex = 162
        Me.butImprimirCuenta.Text = "Cuenta"
        Me.butImprimirCuenta.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.butImprimirCuenta.ThemeName = "Office2010"
        Me.butImprimirCuenta.UseVisualStyle = True
        Me.butImprimirCuenta.UseVisualStyleBackColor = True
        '
        'lblMesa
        '
        Me.lblMesa.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblMesa.AutoSize = True
        Me.lblMesa.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMesa.Location = New System.Drawing.Point(297, 4)
        Me.lblMesa.Name = "lblMesa"
        Me.lblMesa.Size = New System.Drawing.Size(48, 20)
        Me.lblMesa.TabIndex = 170
        Me.lblMesa.Text = "Mesa"
        '
        'txtMesa
        '
        Me.txtMesa.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMesa.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMesa.Location = New System.Drawing.Point(295, 29)
        Me.txtMesa.Name = "txtMesa"
        Me.txtMesa.ReadOnly = True
        Me.txtMesa.Size = New System.Drawing.Size(228, 29)
        Me.txtMesa.TabIndex = 169
        '
        'butEnviar
        '
        Me.butEnviar.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Metro
        Me.butEnviar.BackColor = System.Drawing.Color.FromArgb(CType(CType(22, Byte), Integer), CType(CType(165, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.butEnviar.BeforeTouchSize = New System.Drawing.Size(63, 60)
        Me.butEnviar.BorderStyleAdv = Syncfusion.Windows.Forms.ButtonAdvBorderStyle.ThreeD
        Me.butEnviar.ComboEditBackColor = System.Drawing.Color.Silver
        Me.butEnviar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butEnviar.Location = New System.Drawing.Point(3, 82)
        Me.butEnviar.Name = "butEnviar"
        Me.butEnviar.Office2010ColorScheme = Syncfusion.Windows.Forms.Office2010Theme.Blue
        Me.butEnviar.PushButton = True
        Me.butEnviar.Size = New System.Drawing.Size(63, 60)
        Me.butEnviar.TabIndex = 168
        Me.butEnviar.Text = "Enviar"
        Me.butEnviar.ThemeName = "Office2010"
        Me.butEnviar.UseVisualStyle = True
        Me.butEnviar.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.ImageList = Me.ImageList1
        Me.TabControl1.ItemSize = New System.Drawing.Size(100, 40)
        Me.TabControl1.Location = New System.Drawing.Point(68, 60)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(853, 669)
        Me.TabControl1.TabIndex = 167
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.TabPage1.Controls.Add(Me.dgvPedido)
        Me.TabPage1.Controls.Add(Me.txtMontoPedido)
        Me.TabPage1.Controls.Add(Me.txtCambio)
        Me.TabPage1.Controls.Add(Me.txtPagandoCon)
        Me.TabPage1.Controls.Add(Me.butAlCredito)
        Me.TabPage1.Controls.Add(Me.butPagoalcontado)
        Me.TabPage1.Controls.Add(Me.lblCambio)
        Me.TabPage1.Controls.Add(Me.lblPagandoCon)
        Me.TabPage1.Controls.Add(Me.lblMontoPedido)
        Me.TabPage1.Controls.Add(Me.txtMontoDelivery2)
        Me.TabPage1.Controls.Add(Me.lblDelivery2)
        Me.TabPage1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabPage1.ImageIndex = 0
        Me.TabPage1.Location = New System.Drawing.Point(4, 44)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(845, 621)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Pedido"
        '
        'dgvPedido
        '
        Me.dgvPedido.AllowUserToAddRows = False
        Me.dgvPedido.AllowUserToDeleteRows = False
        Me.dgvPedido.AllowUserToResizeColumns = False
        Me.dgvPedido.AllowUserToResizeRows = False
        DataGridViewCellStyle10.BackColor = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(249, Byte), Integer))
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgvPedido.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle10
        Me.dgvPedido.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvPedido.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.dgvPedido.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvPedido.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleHorizontal
        Me.dgvPedido.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(25, Byte), Integer), CType(CType(72, Byte), Integer))
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvPedido.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.dgvPedido.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle11.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle11.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle11.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.Color.SteelBlue
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvPedido.DefaultCellStyle = DataGridViewCellStyle11
        Me.dgvPedido.EnableHeadersVisualStyles = False
        Me.dgvPedido.Location = New System.Drawing.Point(2, 6)
        Me.dgvPedido.MultiSelect = False
        Me.dgvPedido.Name = "dgvPedido"
        Me.dgvPedido.RowHeadersVisible = False
        Me.dgvPedido.RowHeadersWidth = 51
        DataGridViewCellStyle17.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgvPedido.RowsDefaultCellStyle = DataGridViewCellStyle17
        Me.dgvPedido.RowTemplate.Height = 50
        Me.dgvPedido.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvPedido.Size = New System.Drawing.Size(842, 562)
        Me.dgvPedido.TabIndex = 4
        '
        'txtMontoPedido
        '
        Me.txtMontoPedido.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtMontoPedido.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMontoPedido.Location = New System.Drawing.Point(153, 573)
        Me.txtMontoPedido.Name = "txtMontoPedido"
        Me.txtMontoPedido.ReadOnly = True
        Me.txtMontoPedido.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtMontoPedido.Size = New System.Drawing.Size(113, 31)
        Me.txtMontoPedido.TabIndex = 60
        Me.txtMontoPedido.Text = "0"
        '
        'txtCambio
        '
        Me.txtCambio.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtCambio.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCambio.Location = New System.Drawing.Point(392, 573)
        Me.txtCambio.Name = "txtCambio"
        Me.txtCambio.ReadOnly = True
        Me.txtCambio.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtCambio.Size = New System.Drawing.Size(73, 31)
        Me.txtCambio.TabIndex = 67
        Me.txtCambio.Text = "0"
        '
        'butAlCredito
        '
        Me.butAlCredito.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.butAlCredito.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Metro
        Me.butAlCredito.BeforeTouchSize = New System.Drawing.Size(139, 45)
        Me.butAlCredito.BorderStyleAdv = Syncfusion.Windows.Forms.ButtonAdvBorderStyle.ThreeD
        Me.butAlCredito.Location = New System.Drawing.Point(469, 573)
        Me.butAlCredito.Name = "butAlCredito"
        Me.butAlCredito.Office2010ColorScheme = Syncfusion.Windows.Forms.Office2010Theme.Blue
        Me.butAlCredito.Size = New System.Drawing.Size(139, 45)
        Me.butAlCredito.TabIndex = 62
        Me.butAlCredito.Text = "Al credito"
        Me.butAlCredito.ThemeName = "Office2010"
        Me.butAlCredito.UseVisualStyle = True
        Me.butAlCredito.UseVisualStyleBackColor = True
        '
        'butPagoalcontado
        '
        Me.butPagoalcontado.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.butPagoalcontado.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Metro
        Me.butPagoalcontado.BeforeTouchSize = New System.Drawing.Size(146, 45)
        Me.butPagoalcontado.BorderStyleAdv = Syncfusion.Windows.Forms.ButtonAdvBorderStyle.ThreeD
        Me.butPagoalcontado.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butPagoalcontado.Location = New System.Drawing.Point(3, 573)
        Me.butPagoalcontado.Name = "butPagoalcontado"
        Me.butPagoalcontado.Office2010ColorScheme = Syncfusion.Windows.Forms.Office2010Theme.Blue
        Me.butPagoalcontado.Size = New System.Drawing.Size(146, 45)
        Me.butPagoalcontado.TabIndex = 6
        Me.butPagoalcontado.Text = "Al contado (F5)"
        Me.butPagoalcontado.ThemeName = "Office2010"
        Me.butPagoalcontado.UseVisualStyle = True
        Me.butPagoalcontado.UseVisualStyleBackColor = True
        '
        'lblCambio
        '
        Me.lblCambio.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblCambio.AutoSize = True
        Me.lblCambio.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCambio.Location = New System.Drawing.Point(401, 602)
        Me.lblCambio.Name = "lblCambio"
        Me.lblCambio.Size = New System.Drawing.Size(54, 16)
        Me.lblCambio.TabIndex = 68
        Me.lblCambio.Text = "Cambio"
        '
        'lblPagandoCon
        '
        Me.lblPagandoCon.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblPagandoCon.AutoSize = True
        Me.lblPagandoCon.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPagandoCon.Location = New System.Drawing.Point(274, 602)
        Me.lblPagandoCon.Name = "lblPagandoCon"
        Me.lblPagandoCon.Size = New System.Drawing.Size(116, 16)
        Me.lblPagandoCon.TabIndex = 65
        Me.lblPagandoCon.Text = "Pagando Con (F3)"
        '
        'lblMontoPedido
        '
        Me.lblMontoPedido.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblMontoPedido.AutoSize = True
        Me.lblMontoPedido.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMontoPedido.Location = New System.Drawing.Point(163, 603)
        Me.lblMontoPedido.Name = "lblMontoPedido"
        Me.lblMontoPedido.Size = New System.Drawing.Size(91, 16)
        Me.lblMontoPedido.TabIndex = 61
        Me.lblMontoPedido.Text = "Monto Pedido"
        '
        'lblDelivery2
        '
        Me.lblDelivery2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblDelivery2.AutoSize = True
        Me.lblDelivery2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDelivery2.Location = New System.Drawing.Point(46, 601)
        Me.lblDelivery2.Name = "lblDelivery2"
        Me.lblDelivery2.Size = New System.Drawing.Size(57, 16)
        Me.lblDelivery2.TabIndex = 71
        Me.lblDelivery2.Text = "Delivery"
        Me.lblDelivery2.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblDelivery2.Visible = False
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.butCortesia)
        Me.TabPage2.Controls.Add(Me.Label1)
        Me.TabPage2.Controls.Add(Me.txtCambio2)
        Me.TabPage2.Controls.Add(Me.chb10Porcent)
        Me.TabPage2.Controls.Add(Me.lblMontoTotal)
        Me.TabPage2.Controls.Add(Me.butPagoTotal)
        Me.TabPage2.Controls.Add(Me.txtTotal)
        Me.TabPage2.Controls.Add(Me.dgvTotal)
        Me.TabPage2.Controls.Add(Me.butCuentaAlcredito)
        Me.TabPage2.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabPage2.ImageIndex = 1
        Me.TabPage2.Location = New System.Drawing.Point(4, 44)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(845, 621)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Cuenta"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'butCortesia
        '
        Me.butCortesia.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butCortesia.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Metro
        Me.butCortesia.BeforeTouchSize = New System.Drawing.Size(82, 45)
        Me.butCortesia.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butCortesia.Location = New System.Drawing.Point(648, 572)
        Me.butCortesia.Name = "butCortesia"
        Me.butCortesia.Office2010ColorScheme = Syncfusion.Windows.Forms.Office2010Theme.Blue
        Me.butCortesia.Size = New System.Drawing.Size(82, 45)
        Me.butCortesia.TabIndex = 73
        Me.butCortesia.Text = "Cortesia"
        Me.butCortesia.ThemeName = "Office2010"
        Me.butCortesia.UseVisualStyle = True
        Me.butCortesia.UseVisualStyleBackColor = True
        Me.butCortesia.Visible = False
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(267, 572)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(54, 16)
        Me.Label1.TabIndex = 72
        Me.Label1.Text = "Cambio"
        '
        'txtCambio2
        '
        Me.txtCambio2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtCambio2.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCambio2.Location = New System.Drawing.Point(253, 589)
        Me.txtCambio2.Name = "txtCambio2"
        Me.txtCambio2.ReadOnly = True
        Me.txtCambio2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtCambio2.Size = New System.Drawing.Size(73, 31)
        Me.txtCambio2.TabIndex = 71
        Me.txtCambio2.Text = "0"
        '
        'chb10Porcent
        '
        Me.chb10Porcent.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chb10Porcent.AutoSize = True
        Me.chb10Porcent.Checked = True
        Me.chb10Porcent.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chb10Porcent.Location = New System.Drawing.Point(333, 573)
        Me.chb10Porcent.Name = "chb10Porcent"
        Me.chb10Porcent.Size = New System.Drawing.Size(92, 52)
        Me.chb10Porcent.TabIndex = 68
        Me.chb10Porcent.Text = "Incluir" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "el Serv."
        Me.chb10Porcent.UseVisualStyleBackColor = True
        '
        'lblMontoTotal
        '
        Me.lblMontoTotal.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblMontoTotal.AutoSize = True
        Me.lblMontoTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMontoTotal.Location = New System.Drawing.Point(149, 572)
        Me.lblMontoTotal.Name = "lblMontoTotal"
        Me.lblMontoTotal.Size = New System.Drawing.Size(78, 16)
        Me.lblMontoTotal.TabIndex = 59
        Me.lblMontoTotal.Text = "Monto Total"
        '
        'butPagoTotal
        '
        Me.butPagoTotal.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.butPagoTotal.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Metro
        Me.butPagoTotal.BeforeTouchSize = New System.Drawing.Size(117, 45)
        Me.butPagoTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butPagoTotal.Location = New System.Drawing.Point(6, 572)
        Me.butPagoTotal.Name = "butPagoTotal"
        Me.butPagoTotal.Office2010ColorScheme = Syncfusion.Windows.Forms.Office2010Theme.Blue
        Me.butPagoTotal.Size = New System.Drawing.Size(117, 45)
        Me.butPagoTotal.TabIndex = 57
        Me.butPagoTotal.Text = "Pago Total"
        Me.butPagoTotal.ThemeName = "Office2010"
        Me.butPagoTotal.UseVisualStyle = True
        Me.butPagoTotal.UseVisualStyleBackColor = True
        '
        'txtTotal
        '
        Me.txtTotal.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotal.Location = New System.Drawing.Point(128, 589)
        Me.txtTotal.Name = "txtTotal"
        Me.txtTotal.ReadOnly = True
        Me.txtTotal.Size = New System.Drawing.Size(117, 29)
        Me.txtTotal.TabIndex = 58
        '
        'dgvTotal
        '
        Me.dgvTotal.AllowUserToAddRows = False
        Me.dgvTotal.AllowUserToDeleteRows = False
        DataGridViewCellStyle18.BackColor = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.dgvTotal.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle18
        Me.dgvTotal.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvTotal.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.dgvTotal.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvTotal.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleHorizontal
        Me.dgvTotal.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle19.BackColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(25, Byte), Integer), CType(CType(72, Byte), Integer))
        DataGridViewCellStyle19.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle19.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle19.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle19.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle19.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvTotal.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle19
        Me.dgvTotal.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle20.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle20.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle20.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle20.SelectionBackColor = System.Drawing.Color.SteelBlue
        DataGridViewCellStyle20.SelectionForeColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle20.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvTotal.DefaultCellStyle = DataGridViewCellStyle20
        Me.dgvTotal.EnableHeadersVisualStyles = False
        Me.dgvTotal.Location = New System.Drawing.Point(2, 2)
        Me.dgvTotal.Name = "dgvTotal"
        Me.dgvTotal.ReadOnly = True
        Me.dgvTotal.RowHeadersVisible = False
        Me.dgvTotal.RowHeadersWidth = 51
        DataGridViewCellStyle21.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgvTotal.RowsDefaultCellStyle = DataGridViewCellStyle21
        Me.dgvTotal.RowTemplate.Height = 40
        Me.dgvTotal.Size = New System.Drawing.Size(842, 568)
        Me.dgvTotal.TabIndex = 3
        '
        'butCuentaAlcredito
        '
        Me.butCuentaAlcredito.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butCuentaAlcredito.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Metro
        Me.butCuentaAlcredito.BeforeTouchSize = New System.Drawing.Size(106, 45)
        Me.butCuentaAlcredito.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butCuentaAlcredito.Location = New System.Drawing.Point(734, 572)
        Me.butCuentaAlcredito.Name = "butCuentaAlcredito"
        Me.butCuentaAlcredito.Office2010ColorScheme = Syncfusion.Windows.Forms.Office2010Theme.Blue
        Me.butCuentaAlcredito.Size = New System.Drawing.Size(106, 45)
        Me.butCuentaAlcredito.TabIndex = 70
        Me.butCuentaAlcredito.Text = "Al credito"
        Me.butCuentaAlcredito.ThemeName = "Office2010"
        Me.butCuentaAlcredito.UseVisualStyle = True
        Me.butCuentaAlcredito.UseVisualStyleBackColor = True
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.dgvDetalle)
        Me.TabPage3.Controls.Add(Me.butSepararCuenta)
        Me.TabPage3.Controls.Add(Me.butCambiarMesa)
        Me.TabPage3.Controls.Add(Me.butPagoParcial)
        Me.TabPage3.ImageIndex = 2
        Me.TabPage3.Location = New System.Drawing.Point(4, 44)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(845, 621)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Detalle"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'dgvDetalle
        '
        Me.dgvDetalle.AllowUserToAddRows = False
        Me.dgvDetalle.AllowUserToDeleteRows = False
        DataGridViewCellStyle22.BackColor = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.dgvDetalle.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle22
        Me.dgvDetalle.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvDetalle.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.dgvDetalle.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvDetalle.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleHorizontal
        Me.dgvDetalle.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle23.BackColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(25, Byte), Integer), CType(CType(72, Byte), Integer))
        DataGridViewCellStyle23.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle23.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle23.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle23.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle23.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvDetalle.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle23
        Me.dgvDetalle.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle24.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle24.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle24.SelectionBackColor = System.Drawing.Color.SteelBlue
        DataGridViewCellStyle24.SelectionForeColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle24.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvDetalle.DefaultCellStyle = DataGridViewCellStyle24
        Me.dgvDetalle.EnableHeadersVisualStyles = False
        Me.dgvDetalle.Location = New System.Drawing.Point(2, 2)
        Me.dgvDetalle.Name = "dgvDetalle"
        Me.dgvDetalle.ReadOnly = True
        Me.dgvDetalle.RowHeadersVisible = False
        Me.dgvDetalle.RowHeadersWidth = 51
        DataGridViewCellStyle25.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgvDetalle.RowsDefaultCellStyle = DataGridViewCellStyle25
        Me.dgvDetalle.RowTemplate.Height = 40
        Me.dgvDetalle.Size = New System.Drawing.Size(842, 568)
        Me.dgvDetalle.TabIndex = 11
        '
        'butSepararCuenta
        '
        Me.butSepararCuenta.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.butSepararCuenta.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Metro
        Me.butSepararCuenta.BeforeTouchSize = New System.Drawing.Size(166, 45)
        Me.butSepararCuenta.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold)
        Me.butSepararCuenta.Location = New System.Drawing.Point(198, 573)
        Me.butSepararCuenta.Name = "butSepararCuenta"
        Me.butSepararCuenta.Office2010ColorScheme = Syncfusion.Windows.Forms.Office2010Theme.Blue
        Me.butSepararCuenta.Size = New System.Drawing.Size(166, 45)
        Me.butSepararCuenta.TabIndex = 9
        Me.butSepararCuenta.Text = "Separar Cuenta"
        Me.butSepararCuenta.ThemeName = "Office2010"
        Me.butSepararCuenta.UseVisualStyle = True
        Me.butSepararCuenta.UseVisualStyleBackColor = True
        '
        'butCambiarMesa
        '
        Me.butCambiarMesa.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.butCambiarMesa.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Metro
        Me.butCambiarMesa.BeforeTouchSize = New System.Drawing.Size(153, 45)
        Me.butCambiarMesa.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold)
        Me.butCambiarMesa.Location = New System.Drawing.Point(421, 572)
        Me.butCambiarMesa.Name = "butCambiarMesa"
        Me.butCambiarMesa.Office2010ColorScheme = Syncfusion.Windows.Forms.Office2010Theme.Blue
        Me.butCambiarMesa.Size = New System.Drawing.Size(153, 45)
        Me.butCambiarMesa.TabIndex = 8
        Me.butCambiarMesa.Text = "Cambiar Mesa"
        Me.butCambiarMesa.ThemeName = "Office2010"
        Me.butCambiarMesa.UseVisualStyle = True
        Me.butCambiarMesa.UseVisualStyleBackColor = True
        '
        'butPagoParcial
        '
        Me.butPagoParcial.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.butPagoParcial.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Metro
        Me.butPagoParcial.BeforeTouchSize = New System.Drawing.Size(139, 45)
        Me.butPagoParcial.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold)
        Me.butPagoParcial.Location = New System.Drawing.Point(6, 573)
        Me.butPagoParcial.Name = "butPagoParcial"
        Me.butPagoParcial.Office2010ColorScheme = Syncfusion.Windows.Forms.Office2010Theme.Blue
        Me.butPagoParcial.Size = New System.Drawing.Size(139, 45)
        Me.butPagoParcial.TabIndex = 7
        Me.butPagoParcial.Text = "Pago Parcial"
        Me.butPagoParcial.ThemeName = "Office2010"
        Me.butPagoParcial.UseVisualStyle = True
        Me.butPagoParcial.UseVisualStyleBackColor = True
        '
        'TabPage4
        '
        Me.TabPage4.BackColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.TabPage4.Controls.Add(Me.GroupBox1)
        Me.TabPage4.Controls.Add(Me.GroupBox2)
        Me.TabPage4.Location = New System.Drawing.Point(4, 44)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(845, 621)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Informacion"
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.butEnviarMensajeMoto)
        Me.GroupBox1.Controls.Add(Me.butCancelarPedido)
        Me.GroupBox1.Controls.Add(Me.butCorreoHotmail)
        Me.GroupBox1.Controls.Add(Me.butcorreoGmail)
        Me.GroupBox1.Controls.Add(Me.butPedirMoto)
        Me.GroupBox1.Controls.Add(Me.butDehacerPago)
        Me.GroupBox1.Controls.Add(Me.butCambiarMontoDelivery)
        Me.GroupBox1.Controls.Add(Me.txtMontoDelivery)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.ButtonAdv1)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.txtNotas)
        Me.GroupBox1.Controls.Add(Me.cboMotociclista)
        Me.GroupBox1.Controls.Add(Me.Label2)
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
        Me.GroupBox1.Controls.Add(Me.Label16)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.dtpPasaraAbuscar)
        Me.GroupBox1.Controls.Add(Me.txtPedidoTelefono)
        Me.GroupBox1.Controls.Add(Me.txtPedidoNIT)
        Me.GroupBox1.Controls.Add(Me.txtPedidoEmail)
        Me.GroupBox1.Controls.Add(Me.txtPedidoNombreFactura)
        Me.GroupBox1.Controls.Add(Me.txtPedidoNombre)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 13)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(447, 563)
        Me.GroupBox1.TabIndex = 12
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Para Llevar"
        '
        'butEnviarMensajeMoto
        '
        Me.butEnviarMensajeMoto.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butEnviarMensajeMoto.BackgroundImage = My.Resources.whatsapp
        Me.butEnviarMensajeMoto.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.butEnviarMensajeMoto.BeforeTouchSize = New System.Drawing.Size(37, 26)
        Me.butEnviarMensajeMoto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butEnviarMensajeMoto.ForeColor = System.Drawing.Color.Black
        Me.butEnviarMensajeMoto.Location = New System.Drawing.Point(357, 278)
        Me.butEnviarMensajeMoto.Name = "butEnviarMensajeMoto"
        Me.butEnviarMensajeMoto.Size = New System.Drawing.Size(37, 26)
        Me.butEnviarMensajeMoto.TabIndex = 1000000072
        Me.butEnviarMensajeMoto.UseVisualStyleBackColor = True
        '
        'butCancelarPedido
        '
        Me.butCancelarPedido.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butCancelarPedido.BeforeTouchSize = New System.Drawing.Size(112, 43)
        Me.butCancelarPedido.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.butCancelarPedido.ForeColor = System.Drawing.Color.Black
        Me.butCancelarPedido.Location = New System.Drawing.Point(245, 499)
        Me.butCancelarPedido.Name = "butCancelarPedido"
        Me.butCancelarPedido.Size = New System.Drawing.Size(112, 43)
        Me.butCancelarPedido.TabIndex = 1000000071
        Me.butCancelarPedido.Text = "Pedido Cancelado"
        Me.butCancelarPedido.UseVisualStyleBackColor = True
        '
        'butCorreoHotmail
        '
        Me.butCorreoHotmail.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butCorreoHotmail.Location = New System.Drawing.Point(359, 179)
        Me.butCorreoHotmail.Name = "butCorreoHotmail"
        Me.butCorreoHotmail.Size = New System.Drawing.Size(82, 23)
        Me.butCorreoHotmail.TabIndex = 1000000070
        Me.butCorreoHotmail.Text = "@hotmail.com"
        Me.butCorreoHotmail.UseVisualStyleBackColor = True
        Me.butCorreoHotmail.Visible = False
        '
        'butcorreoGmail
        '
        Me.butcorreoGmail.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butcorreoGmail.Location = New System.Drawing.Point(359, 153)
        Me.butcorreoGmail.Name = "butcorreoGmail"
        Me.butcorreoGmail.Size = New System.Drawing.Size(82, 23)
        Me.butcorreoGmail.TabIndex = 1000000069
        Me.butcorreoGmail.Text = "@gmail.com"
        Me.butcorreoGmail.UseVisualStyleBackColor = True
        Me.butcorreoGmail.Visible = False
        '
        'butPedirMoto
        '
        Me.butPedirMoto.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butPedirMoto.BeforeTouchSize = New System.Drawing.Size(118, 33)
        Me.butPedirMoto.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.butPedirMoto.ForeColor = System.Drawing.Color.Black
        Me.butPedirMoto.Location = New System.Drawing.Point(293, 460)
        Me.butPedirMoto.Name = "butPedirMoto"
        Me.butPedirMoto.Size = New System.Drawing.Size(118, 33)
        Me.butPedirMoto.TabIndex = 61
        Me.butPedirMoto.Text = "Solicitar moto"
        Me.butPedirMoto.UseVisualStyleBackColor = True
        '
        'butDehacerPago
        '
        Me.butDehacerPago.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butDehacerPago.BeforeTouchSize = New System.Drawing.Size(96, 43)
        Me.butDehacerPago.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.butDehacerPago.ForeColor = System.Drawing.Color.Black
        Me.butDehacerPago.Location = New System.Drawing.Point(116, 499)
        Me.butDehacerPago.Name = "butDehacerPago"
        Me.butDehacerPago.Size = New System.Drawing.Size(96, 43)
        Me.butDehacerPago.TabIndex = 60
        Me.butDehacerPago.Text = "Deshacer Pago"
        Me.butDehacerPago.UseVisualStyleBackColor = True
        '
        'butCambiarMontoDelivery
        '
        Me.butCambiarMontoDelivery.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butCambiarMontoDelivery.BeforeTouchSize = New System.Drawing.Size(47, 26)
        Me.butCambiarMontoDelivery.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butCambiarMontoDelivery.ForeColor = System.Drawing.Color.Black
        Me.butCambiarMontoDelivery.Location = New System.Drawing.Point(209, 465)
        Me.butCambiarMontoDelivery.Name = "butCambiarMontoDelivery"
        Me.butCambiarMontoDelivery.Size = New System.Drawing.Size(47, 26)
        Me.butCambiarMontoDelivery.TabIndex = 59
        Me.butCambiarMontoDelivery.Text = "..."
        Me.butCambiarMontoDelivery.UseVisualStyleBackColor = True
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(9, 471)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(107, 18)
        Me.Label14.TabIndex = 57
        Me.Label14.Text = "Monto Delivery"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.TopRight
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
        Me.ButtonAdv1.TabIndex = 56
        Me.ButtonAdv1.Text = "..."
        Me.ButtonAdv1.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(68, 410)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(48, 18)
        Me.Label5.TabIndex = 55
        Me.Label5.Text = "Notas"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(24, 280)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(88, 18)
        Me.Label2.TabIndex = 52
        Me.Label2.Text = "Motociclista"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.Label2.Visible = False
        '
        'butDireccion
        '
        Me.butDireccion.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butDireccion.BeforeTouchSize = New System.Drawing.Size(47, 26)
        Me.butDireccion.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butDireccion.ForeColor = System.Drawing.Color.Black
        Me.butDireccion.Location = New System.Drawing.Point(364, 218)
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
        Me.Label4.Location = New System.Drawing.Point(45, 224)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(71, 18)
        Me.Label4.TabIndex = 40
        Me.Label4.Text = "Direccion"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(330, 317)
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
        Me.btnMinuto.Location = New System.Drawing.Point(347, 340)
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
        Me.btnHora.Location = New System.Drawing.Point(283, 340)
        Me.btnHora.Name = "btnHora"
        Me.btnHora.Size = New System.Drawing.Size(47, 26)
        Me.btnHora.TabIndex = 36
        Me.btnHora.Text = "..."
        Me.btnHora.UseVisualStyleBackColor = True
        '
        'btnTelefono
        '
        Me.btnTelefono.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnTelefono.BeforeTouchSize = New System.Drawing.Size(47, 26)
        Me.btnTelefono.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTelefono.ForeColor = System.Drawing.Color.Black
        Me.btnTelefono.Location = New System.Drawing.Point(261, 135)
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
        Me.btnNit.Location = New System.Drawing.Point(261, 98)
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
        Me.btnNombreFac.Location = New System.Drawing.Point(362, 58)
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
        Me.btnNombre.Location = New System.Drawing.Point(362, 22)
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
        Me.Label6.Location = New System.Drawing.Point(52, 140)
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
        Me.Label7.Location = New System.Drawing.Point(4, 310)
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
        Me.Label9.Location = New System.Drawing.Point(87, 103)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(31, 18)
        Me.Label9.TabIndex = 7
        Me.Label9.Text = "NIT"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(72, 172)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(45, 18)
        Me.Label16.TabIndex = 6
        Me.Label16.Text = "Email"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(23, 56)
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
        Me.Label12.Location = New System.Drawing.Point(56, 25)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(62, 18)
        Me.Label12.TabIndex = 5
        Me.Label12.Text = "Nombre"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'dtpPasaraAbuscar
        '
        Me.dtpPasaraAbuscar.CustomFormat = "dd/MM/yyyy HH:mm"
        Me.dtpPasaraAbuscar.Enabled = False
        Me.dtpPasaraAbuscar.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpPasaraAbuscar.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpPasaraAbuscar.Location = New System.Drawing.Point(122, 315)
        Me.dtpPasaraAbuscar.Name = "dtpPasaraAbuscar"
        Me.dtpPasaraAbuscar.ShowUpDown = True
        Me.dtpPasaraAbuscar.Size = New System.Drawing.Size(153, 26)
        Me.dtpPasaraAbuscar.TabIndex = 5
        Me.dtpPasaraAbuscar.Value = New Date(2013, 7, 26, 10, 27, 0, 0)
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
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "Shopping Basket.png")
        Me.ImageList1.Images.SetKeyName(1, "Payment.png")
        Me.ImageList1.Images.SetKeyName(2, "Shopping Bag.png")
        '
        'lblCliente
        '
        Me.lblCliente.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCliente.AutoSize = True
        Me.lblCliente.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCliente.Location = New System.Drawing.Point(551, 17)
        Me.lblCliente.Name = "lblCliente"
        Me.lblCliente.Size = New System.Drawing.Size(58, 20)
        Me.lblCliente.TabIndex = 166
        Me.lblCliente.Text = "Cliente"
        '
        'butRemoveAll
        '
        Me.butRemoveAll.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Metro
        Me.butRemoveAll.BackColor = System.Drawing.Color.FromArgb(CType(CType(22, Byte), Integer), CType(CType(165, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.butRemoveAll.BeforeTouchSize = New System.Drawing.Size(51, 49)
        Me.butRemoveAll.BorderStyleAdv = Syncfusion.Windows.Forms.ButtonAdvBorderStyle.ThreeD
        Me.butRemoveAll.ComboEditBackColor = System.Drawing.Color.Silver
        Me.butRemoveAll.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butRemoveAll.Location = New System.Drawing.Point(9, 257)
        Me.butRemoveAll.Name = "butRemoveAll"
        Me.butRemoveAll.Office2010ColorScheme = Syncfusion.Windows.Forms.Office2010Theme.Blue
        Me.butRemoveAll.Size = New System.Drawing.Size(51, 49)
        Me.butRemoveAll.TabIndex = 165
        Me.butRemoveAll.Text = "<<"
        Me.butRemoveAll.ThemeName = "Office2010"
        Me.butRemoveAll.UseVisualStyle = True
        Me.butRemoveAll.UseVisualStyleBackColor = True
        '
        'butRemoveOne
        '
        Me.butRemoveOne.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Metro
        Me.butRemoveOne.BackColor = System.Drawing.Color.FromArgb(CType(CType(22, Byte), Integer), CType(CType(165, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.butRemoveOne.BeforeTouchSize = New System.Drawing.Size(51, 47)
        Me.butRemoveOne.BorderStyleAdv = Syncfusion.Windows.Forms.ButtonAdvBorderStyle.ThreeD
        Me.butRemoveOne.ComboEditBackColor = System.Drawing.Color.Silver
        Me.butRemoveOne.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butRemoveOne.Location = New System.Drawing.Point(9, 205)
        Me.butRemoveOne.Name = "butRemoveOne"
        Me.butRemoveOne.Office2010ColorScheme = Syncfusion.Windows.Forms.Office2010Theme.Blue
        Me.butRemoveOne.Size = New System.Drawing.Size(51, 47)
        Me.butRemoveOne.TabIndex = 164
        Me.butRemoveOne.Text = "<"
        Me.butRemoveOne.ThemeName = "Office2010"
        Me.butRemoveOne.UseVisualStyle = True
        Me.butRemoveOne.UseVisualStyleBackColor = True
        '
        'butAddOne
        '
        Me.butAddOne.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Metro
        Me.butAddOne.BackColor = System.Drawing.Color.FromArgb(CType(CType(22, Byte), Integer), CType(CType(165, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.butAddOne.BeforeTouchSize = New System.Drawing.Size(51, 47)
        Me.butAddOne.BorderStyleAdv = Syncfusion.Windows.Forms.ButtonAdvBorderStyle.ThreeD
        Me.butAddOne.ComboEditBackColor = System.Drawing.Color.Silver
        Me.butAddOne.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butAddOne.Location = New System.Drawing.Point(9, 155)
        Me.butAddOne.Name = "butAddOne"
        Me.butAddOne.Office2010ColorScheme = Syncfusion.Windows.Forms.Office2010Theme.Blue
        Me.butAddOne.Size = New System.Drawing.Size(51, 47)
        Me.butAddOne.TabIndex = 163
        Me.butAddOne.Text = ">"
        Me.butAddOne.ThemeName = "Office2010"
        Me.butAddOne.UseVisualStyle = True
        Me.butAddOne.UseVisualStyleBackColor = True
        '
        'butFactura
        '
        Me.butFactura.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Metro
        Me.butFactura.BackColor = System.Drawing.Color.FromArgb(CType(CType(22, Byte), Integer), CType(CType(165, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.butFactura.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.butFactura.BeforeTouchSize = New System.Drawing.Size(64, 67)
        Me.butFactura.BorderStyleAdv = Syncfusion.Windows.Forms.ButtonAdvBorderStyle.ThreeD
        Me.butFactura.ComboEditBackColor = System.Drawing.Color.Silver
        Me.butFactura.Image = CType(resources.GetObject("butFactura.Image"), System.Drawing.Image)
        Me.butFactura.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.butFactura.Location = New System.Drawing.Point(2, 552)
        Me.butFactura.Name = "butFactura"
        Me.butFactura.Office2010ColorScheme = Syncfusion.Windows.Forms.Office2010Theme.Blue
        Me.butFactura.Size = New System.Drawing.Size(64, 67)
        Me.butFactura.TabIndex = 161
        Me.butFactura.Text = "Factura"
        Me.butFactura.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.butFactura.ThemeName = "Office2010"
        Me.butFactura.UseVisualStyle = True
        Me.butFactura.UseVisualStyleBackColor = True
        '
        'butFidelizacion
        '
        Me.butFidelizacion.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Metro
        Me.butFidelizacion.BackColor = System.Drawing.Color.FromArgb(CType(CType(22, Byte), Integer), CType(CType(165, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.butFidelizacion.BeforeTouchSize = New System.Drawing.Size(59, 43)
        Me.butFidelizacion.BorderStyleAdv = Syncfusion.Windows.Forms.ButtonAdvBorderStyle.ThreeD
        Me.butFidelizacion.ComboEditBackColor = System.Drawing.Color.Silver
        Me.butFidelizacion.Location = New System.Drawing.Point(5, 374)
        Me.butFidelizacion.Name = "butFidelizacion"
        Me.butFidelizacion.Office2010ColorScheme = Syncfusion.Windows.Forms.Office2010Theme.Blue
        Me.butFidelizacion.Size = New System.Drawing.Size(59, 43)
        Me.butFidelizacion.TabIndex = 189
        Me.butFidelizacion.Text = "QRupon"
        Me.butFidelizacion.ThemeName = "Office2010"
        Me.butFidelizacion.UseVisualStyle = True
        Me.butFidelizacion.UseVisualStyleBackColor = True
        Me.butFidelizacion.Visible = False
        '
        'butAbrirCaja
        '
        Me.butAbrirCaja.Name = "butAbrirCaja"
        Me.butAbrirCaja.Size = New System.Drawing.Size(147, 22)
        Me.butAbrirCaja.Text = "Abrir Caja"
        Me.butAbrirCaja.Visible = False
        '
        'txtObservaciones
        '
        Me.txtObservaciones.EsUnicoCampo = ""
        Me.txtObservaciones.EsUnicoCampoID = ""
        Me.txtObservaciones.EsUnicoID = 0
        Me.txtObservaciones.EsUnicoTabla = ""
        Me.txtObservaciones.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtObservaciones.Location = New System.Drawing.Point(441, 60)
        Me.txtObservaciones.Minimo = 0
        Me.txtObservaciones.Modificado = False
        Me.txtObservaciones.Name = "txtObservaciones"
        Me.txtObservaciones.Numerico_EsNumerico = False
        Me.txtObservaciones.Numerico_NumeroDecimales = 0
        Me.txtObservaciones.Numerico_SeparadorMiles = False
        Me.txtObservaciones.Obligatorio = False
        Me.txtObservaciones.ParametroID = 0
        Me.txtObservaciones.Size = New System.Drawing.Size(115, 24)
        Me.txtObservaciones.TabIndex = 71
        Me.txtObservaciones.Text = "0"
        Me.txtObservaciones.ValorMaximo = 0R
        Me.txtObservaciones.ValorMinimo = 0R
        Me.txtObservaciones.Visible = False
        '
        'cboCliente
        '
        Me.cboCliente.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboCliente.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboCliente.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboCliente.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCliente.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboCliente.FormattingEnabled = True
        Me.cboCliente.Location = New System.Drawing.Point(614, 11)
        Me.cboCliente.Name = "cboCliente"
        Me.cboCliente.Size = New System.Drawing.Size(265, 28)
        Me.cboCliente.TabIndex = 176
        '
        'CuadroDeTexto1
        '
        Me.CuadroDeTexto1.EsUnicoCampo = ""
        Me.CuadroDeTexto1.EsUnicoCampoID = ""
        Me.CuadroDeTexto1.EsUnicoID = 0
        Me.CuadroDeTexto1.EsUnicoTabla = ""
        Me.CuadroDeTexto1.Location = New System.Drawing.Point(121, 4)
        Me.CuadroDeTexto1.Minimo = 0
        Me.CuadroDeTexto1.Modificado = False
        Me.CuadroDeTexto1.Name = "CuadroDeTexto1"
        Me.CuadroDeTexto1.Numerico_EsNumerico = False
        Me.CuadroDeTexto1.Numerico_NumeroDecimales = 0
        Me.CuadroDeTexto1.Numerico_SeparadorMiles = False
        Me.CuadroDeTexto1.Obligatorio = False
        Me.CuadroDeTexto1.ParametroID = 0
        Me.CuadroDeTexto1.Size = New System.Drawing.Size(27, 20)
        Me.CuadroDeTexto1.TabIndex = 179
        Me.CuadroDeTexto1.ValorMaximo = 0R
        Me.CuadroDeTexto1.ValorMinimo = 0R
        Me.CuadroDeTexto1.Visible = False
        '
        'txtPagandoCon
        '
        Me.txtPagandoCon.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtPagandoCon.EsUnicoCampo = ""
        Me.txtPagandoCon.EsUnicoCampoID = ""
        Me.txtPagandoCon.EsUnicoID = 0
        Me.txtPagandoCon.EsUnicoTabla = ""
        Me.txtPagandoCon.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPagandoCon.Location = New System.Drawing.Point(285, 573)
        Me.txtPagandoCon.Minimo = 0
        Me.txtPagandoCon.Modificado = False
        Me.txtPagandoCon.Name = "txtPagandoCon"
        Me.txtPagandoCon.Numerico_EsNumerico = True
        Me.txtPagandoCon.Numerico_NumeroDecimales = 0
        Me.txtPagandoCon.Numerico_SeparadorMiles = False
        Me.txtPagandoCon.Obligatorio = False
        Me.txtPagandoCon.ParametroID = 0
        Me.txtPagandoCon.Size = New System.Drawing.Size(96, 31)
        Me.txtPagandoCon.TabIndex = 70
        Me.txtPagandoCon.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtPagandoCon.ValorMaximo = 0R
        Me.txtPagandoCon.ValorMinimo = 0R
        '
        'txtMontoDelivery2
        '
        Me.txtMontoDelivery2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtMontoDelivery2.EsUnicoCampo = ""
        Me.txtMontoDelivery2.EsUnicoCampoID = ""
        Me.txtMontoDelivery2.EsUnicoID = 0
        Me.txtMontoDelivery2.EsUnicoTabla = ""
        Me.txtMontoDelivery2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMontoDelivery2.Location = New System.Drawing.Point(37, 576)
        Me.txtMontoDelivery2.MaxLength = 20
        Me.txtMontoDelivery2.Minimo = 0
        Me.txtMontoDelivery2.Modificado = False
        Me.txtMontoDelivery2.Name = "txtMontoDelivery2"
        Me.txtMontoDelivery2.Numerico_EsNumerico = True
        Me.txtMontoDelivery2.Numerico_NumeroDecimales = 0
        Me.txtMontoDelivery2.Numerico_SeparadorMiles = False
        Me.txtMontoDelivery2.Obligatorio = False
        Me.txtMontoDelivery2.ParametroID = 0
        Me.txtMontoDelivery2.ReadOnly = True
        Me.txtMontoDelivery2.Size = New System.Drawing.Size(81, 26)
        Me.txtMontoDelivery2.TabIndex = 72
        Me.txtMontoDelivery2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtMontoDelivery2.ValorMaximo = 0R
        Me.txtMontoDelivery2.ValorMinimo = 0R
        Me.txtMontoDelivery2.Visible = False
        '
        'txtMontoDelivery
        '
        Me.txtMontoDelivery.EsUnicoCampo = ""
        Me.txtMontoDelivery.EsUnicoCampoID = ""
        Me.txtMontoDelivery.EsUnicoID = 0
        Me.txtMontoDelivery.EsUnicoTabla = ""
        Me.txtMontoDelivery.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMontoDelivery.Location = New System.Drawing.Point(122, 465)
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
        Me.txtMontoDelivery.TabIndex = 58
        Me.txtMontoDelivery.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtMontoDelivery.ValorMaximo = 0R
        Me.txtMontoDelivery.ValorMinimo = 0R
        '
        'txtNotas
        '
        Me.txtNotas.EsUnicoCampo = ""
        Me.txtNotas.EsUnicoCampoID = ""
        Me.txtNotas.EsUnicoID = 0
        Me.txtNotas.EsUnicoTabla = ""
        Me.txtNotas.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNotas.Location = New System.Drawing.Point(121, 381)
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
        Me.txtNotas.TabIndex = 54
        Me.txtNotas.ValorMaximo = 0R
        Me.txtNotas.ValorMinimo = 0R
        '
        'cboMotociclista
        '
        Me.cboMotociclista.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboMotociclista.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboMotociclista.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboMotociclista.FormattingEnabled = True
        Me.cboMotociclista.Location = New System.Drawing.Point(120, 276)
        Me.cboMotociclista.MaxLength = 100
        Me.cboMotociclista.Name = "cboMotociclista"
        Me.cboMotociclista.Size = New System.Drawing.Size(232, 28)
        Me.cboMotociclista.TabIndex = 51
        Me.cboMotociclista.Visible = False
        '
        'txtDireccion
        '
        Me.txtDireccion.EsUnicoCampo = ""
        Me.txtDireccion.EsUnicoCampoID = ""
        Me.txtDireccion.EsUnicoID = 0
        Me.txtDireccion.EsUnicoTabla = ""
        Me.txtDireccion.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDireccion.Location = New System.Drawing.Point(121, 197)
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
        'txtMin
        '
        Me.txtMin.EsUnicoCampo = ""
        Me.txtMin.EsUnicoCampoID = ""
        Me.txtMin.EsUnicoID = 0
        Me.txtMin.EsUnicoTabla = ""
        Me.txtMin.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMin.Location = New System.Drawing.Point(346, 313)
        Me.txtMin.Minimo = 0
        Me.txtMin.Modificado = False
        Me.txtMin.Name = "txtMin"
        Me.txtMin.Numerico_EsNumerico = True
        Me.txtMin.Numerico_NumeroDecimales = 0
        Me.txtMin.Numerico_SeparadorMiles = False
        Me.txtMin.Obligatorio = False
        Me.txtMin.ParametroID = 0
        Me.txtMin.Size = New System.Drawing.Size(48, 26)
        Me.txtMin.TabIndex = 35
        Me.txtMin.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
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
        Me.txtHrs.Location = New System.Drawing.Point(282, 313)
        Me.txtHrs.Minimo = 0
        Me.txtHrs.Modificado = False
        Me.txtHrs.Name = "txtHrs"
        Me.txtHrs.Numerico_EsNumerico = True
        Me.txtHrs.Numerico_NumeroDecimales = 0
        Me.txtHrs.Numerico_SeparadorMiles = False
        Me.txtHrs.Obligatorio = False
        Me.txtHrs.ParametroID = 0
        Me.txtHrs.Size = New System.Drawing.Size(48, 26)
        Me.txtHrs.TabIndex = 34
        Me.txtHrs.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtHrs.ValorMaximo = 0R
        Me.txtHrs.ValorMinimo = 0R
        '
        'txtPedidoTelefono
        '
        Me.txtPedidoTelefono.EsUnicoCampo = ""
        Me.txtPedidoTelefono.EsUnicoCampoID = ""
        Me.txtPedidoTelefono.EsUnicoID = 0
        Me.txtPedidoTelefono.EsUnicoTabla = ""
        Me.txtPedidoTelefono.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPedidoTelefono.Location = New System.Drawing.Point(121, 135)
        Me.txtPedidoTelefono.MaxLength = 20
        Me.txtPedidoTelefono.Minimo = 0
        Me.txtPedidoTelefono.Modificado = False
        Me.txtPedidoTelefono.Name = "txtPedidoTelefono"
        Me.txtPedidoTelefono.Numerico_EsNumerico = True
        Me.txtPedidoTelefono.Numerico_NumeroDecimales = 0
        Me.txtPedidoTelefono.Numerico_SeparadorMiles = False
        Me.txtPedidoTelefono.Obligatorio = False
        Me.txtPedidoTelefono.ParametroID = 0
        Me.txtPedidoTelefono.Size = New System.Drawing.Size(135, 26)
        Me.txtPedidoTelefono.TabIndex = 3
        Me.txtPedidoTelefono.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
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
        Me.txtPedidoNIT.Location = New System.Drawing.Point(121, 97)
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
        'txtPedidoEmail
        '
        Me.txtPedidoEmail.EsUnicoCampo = ""
        Me.txtPedidoEmail.EsUnicoCampoID = ""
        Me.txtPedidoEmail.EsUnicoID = 0
        Me.txtPedidoEmail.EsUnicoTabla = ""
        Me.txtPedidoEmail.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPedidoEmail.Location = New System.Drawing.Point(120, 167)
        Me.txtPedidoEmail.MaxLength = 100
        Me.txtPedidoEmail.Minimo = 0
        Me.txtPedidoEmail.Modificado = False
        Me.txtPedidoEmail.Name = "txtPedidoEmail"
        Me.txtPedidoEmail.Numerico_EsNumerico = False
        Me.txtPedidoEmail.Numerico_NumeroDecimales = 0
        Me.txtPedidoEmail.Numerico_SeparadorMiles = False
        Me.txtPedidoEmail.Obligatorio = False
        Me.txtPedidoEmail.ParametroID = 0
        Me.txtPedidoEmail.Size = New System.Drawing.Size(236, 26)
        Me.txtPedidoEmail.TabIndex = 4
        Me.txtPedidoEmail.ValorMaximo = 0R
        Me.txtPedidoEmail.ValorMinimo = 0R
        '
        'txtPedidoNombreFactura
        '
        Me.txtPedidoNombreFactura.EsUnicoCampo = ""
        Me.txtPedidoNombreFactura.EsUnicoCampoID = ""
        Me.txtPedidoNombreFactura.EsUnicoID = 0
        Me.txtPedidoNombreFactura.EsUnicoTabla = ""
        Me.txtPedidoNombreFactura.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPedidoNombreFactura.Location = New System.Drawing.Point(121, 59)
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
        Me.txtPedidoNombreFactura.TabIndex = 1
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
        Me.txtPedidoNombre.Location = New System.Drawing.Point(121, 21)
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
        'frmOrdenesPedido
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.BorderColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.BorderThickness = 3
        Me.CaptionBarColor = System.Drawing.Color.FromArgb(CType(CType(5, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(63, Byte), Integer))
        Me.CaptionFont = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CaptionForeColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(1341, 731)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmOrdenesPedido"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Orden de Pedido"
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.Panel2.PerformLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.dgvFamilia, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvTiposProductos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MiMenu.ResumeLayout(False)
        CType(Me.pbWelravio, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbSemaforo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.dgvPedido, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        CType(Me.dgvTotal, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        CType(Me.dgvDetalle, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage4.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
