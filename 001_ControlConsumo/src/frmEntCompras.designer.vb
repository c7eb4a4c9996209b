<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEntCompras
    Inherits ControlConsumo.FrmAHeredarEnt2

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
<System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim NroComprobanteLabel As System.Windows.Forms.Label
        Dim FechaRecepcionLabel As System.Windows.Forms.Label
        Dim ImporteCompraLabel As System.Windows.Forms.Label
        Dim ProveedorIDLabel As System.Windows.Forms.Label
        Dim Label1 As System.Windows.Forms.Label
        Dim Label2 As System.Windows.Forms.Label
        Dim Label7 As System.Windows.Forms.Label
        Dim Label8 As System.Windows.Forms.Label
        Dim Label9 As System.Windows.Forms.Label
        Dim Label10 As System.Windows.Forms.Label
        Dim Label12 As System.Windows.Forms.Label
        Dim Label14 As System.Windows.Forms.Label
        Dim Label15 As System.Windows.Forms.Label
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEntCompras))
        Me.NroComprobanteCuadroDeTexto = New ControlConsumo.CuadroDeTexto()
        Me.dtpFechaRecepcion = New System.Windows.Forms.DateTimePicker()
        Me.ImporteCompraCuadroDeTexto = New ControlConsumo.CuadroDeTexto()
        Me.ProveedorIDComboSYBEMEX = New ControlConsumo.ComboSYBEMEX()
        Me.ComentariosCuadroDeTexto = New ControlConsumo.CuadroDeTexto()
        Me.butProveedores = New System.Windows.Forms.Button()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.tsDetalleCompra = New System.Windows.Forms.ToolStrip()
        Me.tsbDetalleCompraInsertar = New System.Windows.Forms.ToolStripButton()
        Me.tsbDetalleCompraModificar = New System.Windows.Forms.ToolStripButton()
        Me.tsbDetalleCompraVer = New System.Windows.Forms.ToolStripButton()
        Me.tsbDetalleCompraEliminar = New System.Windows.Forms.ToolStripButton()
        Me.dgvDetalleCompra = New System.Windows.Forms.DataGridView()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.tsPagos = New System.Windows.Forms.ToolStrip()
        Me.tsbPagosInsertar = New System.Windows.Forms.ToolStripButton()
        Me.tsbPagosModificar = New System.Windows.Forms.ToolStripButton()
        Me.tsbPagosVer = New System.Windows.Forms.ToolStripButton()
        Me.tsbPagosEliminar = New System.Windows.Forms.ToolStripButton()
        Me.dgvPagos = New System.Windows.Forms.DataGridView()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.MontoProgramadoCuadroDeTexto = New ControlConsumo.CuadroDeTexto()
        Me.MontoRestanteCuadroDeTexto = New ControlConsumo.CuadroDeTexto()
        Me.MontoPagadoCuadroDeTexto = New ControlConsumo.CuadroDeTexto()
        Me.butImprimirCuenta = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.txtCodigoProc = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.cboAlmacen1 = New ControlConsumo.ComboSYBEMEX()
        Me.DescuentoCuadroDeTexto = New ControlConsumo.CuadroDeTexto()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.gbDescuento = New System.Windows.Forms.GroupBox()
        Me.gbICE = New System.Windows.Forms.GroupBox()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.MontoICECuadroDeTexto = New ControlConsumo.CuadroDeTexto()
        Me.chbDescuento = New System.Windows.Forms.CheckBox()
        Me.chbICE = New System.Windows.Forms.CheckBox()
        Me.BtnBuscar = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.cboTipoCompra = New System.Windows.Forms.ComboBox()
        Me.Label13 = New System.Windows.Forms.Label()
        NroComprobanteLabel = New System.Windows.Forms.Label()
        FechaRecepcionLabel = New System.Windows.Forms.Label()
        ImporteCompraLabel = New System.Windows.Forms.Label()
        ProveedorIDLabel = New System.Windows.Forms.Label()
        Label1 = New System.Windows.Forms.Label()
        Label2 = New System.Windows.Forms.Label()
        Label7 = New System.Windows.Forms.Label()
        Label8 = New System.Windows.Forms.Label()
        Label9 = New System.Windows.Forms.Label()
        Label10 = New System.Windows.Forms.Label()
        Label12 = New System.Windows.Forms.Label()
        Label14 = New System.Windows.Forms.Label()
        Label15 = New System.Windows.Forms.Label()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.tsDetalleCompra.SuspendLayout()
        CType(Me.dgvDetalleCompra, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        Me.tsPagos.SuspendLayout()
        CType(Me.dgvPagos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbDescuento.SuspendLayout()
        Me.gbICE.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtTodoCorrecto
        '
        Me.txtTodoCorrecto.Margin = New System.Windows.Forms.Padding(4)
        '
        'NroComprobanteLabel
        '
        NroComprobanteLabel.AutoSize = True
        NroComprobanteLabel.Location = New System.Drawing.Point(53, 58)
        NroComprobanteLabel.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        NroComprobanteLabel.Name = "NroComprobanteLabel"
        NroComprobanteLabel.Size = New System.Drawing.Size(93, 13)
        NroComprobanteLabel.TabIndex = 1000000002
        NroComprobanteLabel.Text = "Nro Comprobante:"
        '
        'FechaRecepcionLabel
        '
        FechaRecepcionLabel.AutoSize = True
        FechaRecepcionLabel.Location = New System.Drawing.Point(53, 90)
        FechaRecepcionLabel.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        FechaRecepcionLabel.Name = "FechaRecepcionLabel"
        FechaRecepcionLabel.Size = New System.Drawing.Size(93, 13)
        FechaRecepcionLabel.TabIndex = 1000000004
        FechaRecepcionLabel.Text = "Fecha del Pedido:"
        '
        'ImporteCompraLabel
        '
        ImporteCompraLabel.AutoSize = True
        ImporteCompraLabel.Location = New System.Drawing.Point(541, 54)
        ImporteCompraLabel.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        ImporteCompraLabel.Name = "ImporteCompraLabel"
        ImporteCompraLabel.Size = New System.Drawing.Size(69, 13)
        ImporteCompraLabel.TabIndex = 1000000006
        ImporteCompraLabel.Text = "Importe Total"
        '
        'ProveedorIDLabel
        '
        ProveedorIDLabel.AutoSize = True
        ProveedorIDLabel.Location = New System.Drawing.Point(87, 121)
        ProveedorIDLabel.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        ProveedorIDLabel.Name = "ProveedorIDLabel"
        ProveedorIDLabel.Size = New System.Drawing.Size(59, 13)
        ProveedorIDLabel.TabIndex = 1000000008
        ProveedorIDLabel.Text = "Proveedor:"
        '
        'Label1
        '
        Label1.AutoSize = True
        Label1.Location = New System.Drawing.Point(691, 54)
        Label1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Label1.Name = "Label1"
        Label1.Size = New System.Drawing.Size(22, 13)
        Label1.TabIndex = 1000000010
        Label1.Text = "Bs."
        '
        'Label2
        '
        Label2.AutoSize = True
        Label2.Location = New System.Drawing.Point(78, 185)
        Label2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Label2.Name = "Label2"
        Label2.Size = New System.Drawing.Size(68, 13)
        Label2.TabIndex = 1000000011
        Label2.Text = "Comentarios:"
        '
        'Label7
        '
        Label7.AutoSize = True
        Label7.Location = New System.Drawing.Point(689, 103)
        Label7.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Label7.Name = "Label7"
        Label7.Size = New System.Drawing.Size(22, 13)
        Label7.TabIndex = 1000000031
        Label7.Text = "Bs."
        '
        'Label8
        '
        Label8.AutoSize = True
        Label8.Location = New System.Drawing.Point(689, 136)
        Label8.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Label8.Name = "Label8"
        Label8.Size = New System.Drawing.Size(22, 13)
        Label8.TabIndex = 1000000033
        Label8.Text = "Bs."
        '
        'Label9
        '
        Label9.AutoSize = True
        Label9.Location = New System.Drawing.Point(691, 78)
        Label9.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Label9.Name = "Label9"
        Label9.Size = New System.Drawing.Size(22, 13)
        Label9.TabIndex = 1000000035
        Label9.Text = "Bs."
        '
        'Label10
        '
        Label10.AutoSize = True
        Label10.Location = New System.Drawing.Point(206, 14)
        Label10.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Label10.Name = "Label10"
        Label10.Size = New System.Drawing.Size(37, 13)
        Label10.TabIndex = 1000000038
        Label10.Text = "Ticket"
        '
        'Label12
        '
        Label12.AutoSize = True
        Label12.Location = New System.Drawing.Point(95, 153)
        Label12.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Label12.Name = "Label12"
        Label12.Size = New System.Drawing.Size(51, 13)
        Label12.TabIndex = 1000000099
        Label12.Text = "Almacen:"
        '
        'Label14
        '
        Label14.AutoSize = True
        Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label14.Location = New System.Drawing.Point(149, 33)
        Label14.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Label14.Name = "Label14"
        Label14.Size = New System.Drawing.Size(19, 16)
        Label14.TabIndex = 1000000104
        Label14.Text = "%"
        '
        'Label15
        '
        Label15.AutoSize = True
        Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label15.Location = New System.Drawing.Point(146, 30)
        Label15.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Label15.Name = "Label15"
        Label15.Size = New System.Drawing.Size(21, 15)
        Label15.TabIndex = 1000000104
        Label15.Text = "Bs"
        '
        'NroComprobanteCuadroDeTexto
        '
        Me.NroComprobanteCuadroDeTexto.EsUnicoCampo = "NroComprobante"
        Me.NroComprobanteCuadroDeTexto.EsUnicoCampoID = "CompraID"
        Me.NroComprobanteCuadroDeTexto.EsUnicoID = 0
        Me.NroComprobanteCuadroDeTexto.EsUnicoTabla = "Compras"
        Me.NroComprobanteCuadroDeTexto.Location = New System.Drawing.Point(149, 56)
        Me.NroComprobanteCuadroDeTexto.Margin = New System.Windows.Forms.Padding(2)
        Me.NroComprobanteCuadroDeTexto.Minimo = 0
        Me.NroComprobanteCuadroDeTexto.Modificado = False
        Me.NroComprobanteCuadroDeTexto.Name = "NroComprobanteCuadroDeTexto"
        Me.NroComprobanteCuadroDeTexto.Numerico_EsNumerico = True
        Me.NroComprobanteCuadroDeTexto.Numerico_NumeroDecimales = 0
        Me.NroComprobanteCuadroDeTexto.Numerico_SeparadorMiles = False
        Me.NroComprobanteCuadroDeTexto.Obligatorio = True
        Me.NroComprobanteCuadroDeTexto.ParametroID = 0
        Me.NroComprobanteCuadroDeTexto.Size = New System.Drawing.Size(98, 20)
        Me.NroComprobanteCuadroDeTexto.TabIndex = 1
        Me.NroComprobanteCuadroDeTexto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NroComprobanteCuadroDeTexto.ValorMaximo = 0.0R
        Me.NroComprobanteCuadroDeTexto.ValorMinimo = 0.0R
        '
        'dtpFechaRecepcion
        '
        Me.dtpFechaRecepcion.CustomFormat = "dd/MM/yyyy   HH:mm"
        Me.dtpFechaRecepcion.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpFechaRecepcion.Location = New System.Drawing.Point(149, 87)
        Me.dtpFechaRecepcion.Margin = New System.Windows.Forms.Padding(2)
        Me.dtpFechaRecepcion.Name = "dtpFechaRecepcion"
        Me.dtpFechaRecepcion.Size = New System.Drawing.Size(151, 20)
        Me.dtpFechaRecepcion.TabIndex = 2
        '
        'ImporteCompraCuadroDeTexto
        '
        Me.ImporteCompraCuadroDeTexto.Enabled = False
        Me.ImporteCompraCuadroDeTexto.EsUnicoCampo = ""
        Me.ImporteCompraCuadroDeTexto.EsUnicoCampoID = ""
        Me.ImporteCompraCuadroDeTexto.EsUnicoID = 0
        Me.ImporteCompraCuadroDeTexto.EsUnicoTabla = ""
        Me.ImporteCompraCuadroDeTexto.Location = New System.Drawing.Point(615, 51)
        Me.ImporteCompraCuadroDeTexto.Margin = New System.Windows.Forms.Padding(2)
        Me.ImporteCompraCuadroDeTexto.Minimo = 0
        Me.ImporteCompraCuadroDeTexto.Modificado = False
        Me.ImporteCompraCuadroDeTexto.Name = "ImporteCompraCuadroDeTexto"
        Me.ImporteCompraCuadroDeTexto.Numerico_EsNumerico = True
        Me.ImporteCompraCuadroDeTexto.Numerico_NumeroDecimales = 2
        Me.ImporteCompraCuadroDeTexto.Numerico_SeparadorMiles = False
        Me.ImporteCompraCuadroDeTexto.Obligatorio = True
        Me.ImporteCompraCuadroDeTexto.ParametroID = 0
        Me.ImporteCompraCuadroDeTexto.ReadOnly = True
        Me.ImporteCompraCuadroDeTexto.Size = New System.Drawing.Size(70, 20)
        Me.ImporteCompraCuadroDeTexto.TabIndex = 7
        Me.ImporteCompraCuadroDeTexto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ImporteCompraCuadroDeTexto.ValorMaximo = 0.0R
        Me.ImporteCompraCuadroDeTexto.ValorMinimo = 0.0R
        '
        'ProveedorIDComboSYBEMEX
        '
        Me.ProveedorIDComboSYBEMEX.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ProveedorIDComboSYBEMEX.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ProveedorIDComboSYBEMEX.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ProveedorIDComboSYBEMEX.FormattingEnabled = True
        Me.ProveedorIDComboSYBEMEX.Location = New System.Drawing.Point(149, 118)
        Me.ProveedorIDComboSYBEMEX.Margin = New System.Windows.Forms.Padding(2)
        Me.ProveedorIDComboSYBEMEX.Name = "ProveedorIDComboSYBEMEX"
        Me.ProveedorIDComboSYBEMEX.Size = New System.Drawing.Size(251, 21)
        Me.ProveedorIDComboSYBEMEX.TabIndex = 3
        '
        'ComentariosCuadroDeTexto
        '
        Me.ComentariosCuadroDeTexto.EsUnicoCampo = ""
        Me.ComentariosCuadroDeTexto.EsUnicoCampoID = ""
        Me.ComentariosCuadroDeTexto.EsUnicoID = 0
        Me.ComentariosCuadroDeTexto.EsUnicoTabla = ""
        Me.ComentariosCuadroDeTexto.Location = New System.Drawing.Point(148, 185)
        Me.ComentariosCuadroDeTexto.Margin = New System.Windows.Forms.Padding(2)
        Me.ComentariosCuadroDeTexto.MaxLength = 500
        Me.ComentariosCuadroDeTexto.Minimo = 0
        Me.ComentariosCuadroDeTexto.Modificado = False
        Me.ComentariosCuadroDeTexto.Multiline = True
        Me.ComentariosCuadroDeTexto.Name = "ComentariosCuadroDeTexto"
        Me.ComentariosCuadroDeTexto.Numerico_EsNumerico = False
        Me.ComentariosCuadroDeTexto.Numerico_NumeroDecimales = 0
        Me.ComentariosCuadroDeTexto.Numerico_SeparadorMiles = False
        Me.ComentariosCuadroDeTexto.Obligatorio = False
        Me.ComentariosCuadroDeTexto.ParametroID = 0
        Me.ComentariosCuadroDeTexto.Size = New System.Drawing.Size(420, 88)
        Me.ComentariosCuadroDeTexto.TabIndex = 5
        Me.ComentariosCuadroDeTexto.ValorMaximo = 0.0R
        Me.ComentariosCuadroDeTexto.ValorMinimo = 0.0R
        '
        'butProveedores
        '
        Me.butProveedores.Image = Global.ControlConsumo.My.Resources.Resources.Insertar
        Me.butProveedores.Location = New System.Drawing.Point(406, 114)
        Me.butProveedores.Margin = New System.Windows.Forms.Padding(2)
        Me.butProveedores.Name = "butProveedores"
        Me.butProveedores.Size = New System.Drawing.Size(28, 29)
        Me.butProveedores.TabIndex = 4
        Me.butProveedores.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(1, 278)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(937, 360)
        Me.TabControl1.TabIndex = 6
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.tsDetalleCompra)
        Me.TabPage1.Controls.Add(Me.dgvDetalleCompra)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(929, 334)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Productos"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'tsDetalleCompra
        '
        Me.tsDetalleCompra.Dock = System.Windows.Forms.DockStyle.Right
        Me.tsDetalleCompra.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbDetalleCompraInsertar, Me.tsbDetalleCompraModificar, Me.tsbDetalleCompraVer, Me.tsbDetalleCompraEliminar})
        Me.tsDetalleCompra.Location = New System.Drawing.Point(902, 3)
        Me.tsDetalleCompra.Name = "tsDetalleCompra"
        Me.tsDetalleCompra.Size = New System.Drawing.Size(24, 328)
        Me.tsDetalleCompra.TabIndex = 14
        Me.tsDetalleCompra.Text = "ToolStrip1"
        '
        'tsbDetalleCompraInsertar
        '
        Me.tsbDetalleCompraInsertar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbDetalleCompraInsertar.Image = Global.ControlConsumo.My.Resources.Resources.Insertar__NET
        Me.tsbDetalleCompraInsertar.Name = "tsbDetalleCompraInsertar"
        Me.tsbDetalleCompraInsertar.RightToLeftAutoMirrorImage = True
        Me.tsbDetalleCompraInsertar.Size = New System.Drawing.Size(21, 20)
        Me.tsbDetalleCompraInsertar.Text = "Insertar"
        Me.tsbDetalleCompraInsertar.ToolTipText = "Nuevo"
        '
        'tsbDetalleCompraModificar
        '
        Me.tsbDetalleCompraModificar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbDetalleCompraModificar.Image = Global.ControlConsumo.My.Resources.Resources.Modificar__NET
        Me.tsbDetalleCompraModificar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbDetalleCompraModificar.Name = "tsbDetalleCompraModificar"
        Me.tsbDetalleCompraModificar.Size = New System.Drawing.Size(21, 20)
        Me.tsbDetalleCompraModificar.Text = "Modificar"
        Me.tsbDetalleCompraModificar.ToolTipText = "Modificar"
        '
        'tsbDetalleCompraVer
        '
        Me.tsbDetalleCompraVer.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbDetalleCompraVer.Image = Global.ControlConsumo.My.Resources.Resources.Ver__NET
        Me.tsbDetalleCompraVer.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbDetalleCompraVer.Name = "tsbDetalleCompraVer"
        Me.tsbDetalleCompraVer.Size = New System.Drawing.Size(21, 20)
        Me.tsbDetalleCompraVer.Text = "Ver"
        '
        'tsbDetalleCompraEliminar
        '
        Me.tsbDetalleCompraEliminar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbDetalleCompraEliminar.Image = Global.ControlConsumo.My.Resources.Resources.Eliminar__NET
        Me.tsbDetalleCompraEliminar.Name = "tsbDetalleCompraEliminar"
        Me.tsbDetalleCompraEliminar.RightToLeftAutoMirrorImage = True
        Me.tsbDetalleCompraEliminar.Size = New System.Drawing.Size(21, 20)
        Me.tsbDetalleCompraEliminar.Text = "Eliminar"
        Me.tsbDetalleCompraEliminar.ToolTipText = "Eliminar"
        '
        'dgvDetalleCompra
        '
        Me.dgvDetalleCompra.AllowUserToAddRows = False
        Me.dgvDetalleCompra.AllowUserToDeleteRows = False
        Me.dgvDetalleCompra.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvDetalleCompra.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvDetalleCompra.Location = New System.Drawing.Point(3, 3)
        Me.dgvDetalleCompra.Name = "dgvDetalleCompra"
        Me.dgvDetalleCompra.ReadOnly = True
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Info
        Me.dgvDetalleCompra.RowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvDetalleCompra.RowTemplate.Height = 24
        Me.dgvDetalleCompra.Size = New System.Drawing.Size(898, 328)
        Me.dgvDetalleCompra.TabIndex = 13
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.tsPagos)
        Me.TabPage2.Controls.Add(Me.dgvPagos)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(929, 334)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Pagos"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'tsPagos
        '
        Me.tsPagos.Dock = System.Windows.Forms.DockStyle.Right
        Me.tsPagos.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbPagosInsertar, Me.tsbPagosModificar, Me.tsbPagosVer, Me.tsbPagosEliminar})
        Me.tsPagos.Location = New System.Drawing.Point(902, 3)
        Me.tsPagos.Name = "tsPagos"
        Me.tsPagos.Size = New System.Drawing.Size(24, 328)
        Me.tsPagos.TabIndex = 15
        Me.tsPagos.Text = "ToolStrip1"
        '
        'tsbPagosInsertar
        '
        Me.tsbPagosInsertar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbPagosInsertar.Image = Global.ControlConsumo.My.Resources.Resources.Insertar__NET
        Me.tsbPagosInsertar.Name = "tsbPagosInsertar"
        Me.tsbPagosInsertar.RightToLeftAutoMirrorImage = True
        Me.tsbPagosInsertar.Size = New System.Drawing.Size(21, 20)
        Me.tsbPagosInsertar.Text = "Insertar"
        Me.tsbPagosInsertar.ToolTipText = "Nuevo"
        '
        'tsbPagosModificar
        '
        Me.tsbPagosModificar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbPagosModificar.Image = Global.ControlConsumo.My.Resources.Resources.Modificar__NET
        Me.tsbPagosModificar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbPagosModificar.Name = "tsbPagosModificar"
        Me.tsbPagosModificar.Size = New System.Drawing.Size(21, 20)
        Me.tsbPagosModificar.Text = "Modificar"
        Me.tsbPagosModificar.ToolTipText = "Modificar"
        '
        'tsbPagosVer
        '
        Me.tsbPagosVer.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbPagosVer.Image = Global.ControlConsumo.My.Resources.Resources.Ver__NET
        Me.tsbPagosVer.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbPagosVer.Name = "tsbPagosVer"
        Me.tsbPagosVer.Size = New System.Drawing.Size(21, 20)
        Me.tsbPagosVer.Text = "Ver"
        '
        'tsbPagosEliminar
        '
        Me.tsbPagosEliminar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbPagosEliminar.Image = Global.ControlConsumo.My.Resources.Resources.Eliminar__NET
        Me.tsbPagosEliminar.Name = "tsbPagosEliminar"
        Me.tsbPagosEliminar.RightToLeftAutoMirrorImage = True
        Me.tsbPagosEliminar.Size = New System.Drawing.Size(21, 20)
        Me.tsbPagosEliminar.Text = "Eliminar"
        Me.tsbPagosEliminar.ToolTipText = "Eliminar"
        '
        'dgvPagos
        '
        Me.dgvPagos.AllowUserToAddRows = False
        Me.dgvPagos.AllowUserToDeleteRows = False
        Me.dgvPagos.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvPagos.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvPagos.Location = New System.Drawing.Point(3, 3)
        Me.dgvPagos.Name = "dgvPagos"
        Me.dgvPagos.ReadOnly = True
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Info
        Me.dgvPagos.RowsDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvPagos.RowTemplate.Height = 24
        Me.dgvPagos.Size = New System.Drawing.Size(898, 328)
        Me.dgvPagos.TabIndex = 14
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(514, 103)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(97, 13)
        Me.Label3.TabIndex = 1000000026
        Me.Label3.Text = "Monto Programado"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(534, 79)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(77, 13)
        Me.Label4.TabIndex = 1000000027
        Me.Label4.Text = "Monto Pagado"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(527, 134)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(83, 13)
        Me.Label5.TabIndex = 1000000028
        Me.Label5.Text = "Monto Restante"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(612, 112)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(103, 13)
        Me.Label6.TabIndex = 1000000029
        Me.Label6.Text = "________________"
        '
        'MontoProgramadoCuadroDeTexto
        '
        Me.MontoProgramadoCuadroDeTexto.Enabled = False
        Me.MontoProgramadoCuadroDeTexto.EsUnicoCampo = ""
        Me.MontoProgramadoCuadroDeTexto.EsUnicoCampoID = ""
        Me.MontoProgramadoCuadroDeTexto.EsUnicoID = 0
        Me.MontoProgramadoCuadroDeTexto.EsUnicoTabla = ""
        Me.MontoProgramadoCuadroDeTexto.Location = New System.Drawing.Point(615, 100)
        Me.MontoProgramadoCuadroDeTexto.Margin = New System.Windows.Forms.Padding(2)
        Me.MontoProgramadoCuadroDeTexto.Minimo = 0
        Me.MontoProgramadoCuadroDeTexto.Modificado = False
        Me.MontoProgramadoCuadroDeTexto.Name = "MontoProgramadoCuadroDeTexto"
        Me.MontoProgramadoCuadroDeTexto.Numerico_EsNumerico = True
        Me.MontoProgramadoCuadroDeTexto.Numerico_NumeroDecimales = 2
        Me.MontoProgramadoCuadroDeTexto.Numerico_SeparadorMiles = False
        Me.MontoProgramadoCuadroDeTexto.Obligatorio = True
        Me.MontoProgramadoCuadroDeTexto.ParametroID = 0
        Me.MontoProgramadoCuadroDeTexto.ReadOnly = True
        Me.MontoProgramadoCuadroDeTexto.Size = New System.Drawing.Size(70, 20)
        Me.MontoProgramadoCuadroDeTexto.TabIndex = 9
        Me.MontoProgramadoCuadroDeTexto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.MontoProgramadoCuadroDeTexto.ValorMaximo = 0.0R
        Me.MontoProgramadoCuadroDeTexto.ValorMinimo = 0.0R
        '
        'MontoRestanteCuadroDeTexto
        '
        Me.MontoRestanteCuadroDeTexto.Enabled = False
        Me.MontoRestanteCuadroDeTexto.EsUnicoCampo = ""
        Me.MontoRestanteCuadroDeTexto.EsUnicoCampoID = ""
        Me.MontoRestanteCuadroDeTexto.EsUnicoID = 0
        Me.MontoRestanteCuadroDeTexto.EsUnicoTabla = ""
        Me.MontoRestanteCuadroDeTexto.Location = New System.Drawing.Point(615, 131)
        Me.MontoRestanteCuadroDeTexto.Margin = New System.Windows.Forms.Padding(2)
        Me.MontoRestanteCuadroDeTexto.Minimo = 0
        Me.MontoRestanteCuadroDeTexto.Modificado = False
        Me.MontoRestanteCuadroDeTexto.Name = "MontoRestanteCuadroDeTexto"
        Me.MontoRestanteCuadroDeTexto.Numerico_EsNumerico = True
        Me.MontoRestanteCuadroDeTexto.Numerico_NumeroDecimales = 2
        Me.MontoRestanteCuadroDeTexto.Numerico_SeparadorMiles = False
        Me.MontoRestanteCuadroDeTexto.Obligatorio = True
        Me.MontoRestanteCuadroDeTexto.ParametroID = 0
        Me.MontoRestanteCuadroDeTexto.ReadOnly = True
        Me.MontoRestanteCuadroDeTexto.Size = New System.Drawing.Size(70, 20)
        Me.MontoRestanteCuadroDeTexto.TabIndex = 10
        Me.MontoRestanteCuadroDeTexto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.MontoRestanteCuadroDeTexto.ValorMaximo = 0.0R
        Me.MontoRestanteCuadroDeTexto.ValorMinimo = 0.0R
        '
        'MontoPagadoCuadroDeTexto
        '
        Me.MontoPagadoCuadroDeTexto.Enabled = False
        Me.MontoPagadoCuadroDeTexto.EsUnicoCampo = ""
        Me.MontoPagadoCuadroDeTexto.EsUnicoCampoID = ""
        Me.MontoPagadoCuadroDeTexto.EsUnicoID = 0
        Me.MontoPagadoCuadroDeTexto.EsUnicoTabla = ""
        Me.MontoPagadoCuadroDeTexto.Location = New System.Drawing.Point(615, 75)
        Me.MontoPagadoCuadroDeTexto.Margin = New System.Windows.Forms.Padding(2)
        Me.MontoPagadoCuadroDeTexto.Minimo = 0
        Me.MontoPagadoCuadroDeTexto.Modificado = False
        Me.MontoPagadoCuadroDeTexto.Name = "MontoPagadoCuadroDeTexto"
        Me.MontoPagadoCuadroDeTexto.Numerico_EsNumerico = True
        Me.MontoPagadoCuadroDeTexto.Numerico_NumeroDecimales = 2
        Me.MontoPagadoCuadroDeTexto.Numerico_SeparadorMiles = False
        Me.MontoPagadoCuadroDeTexto.Obligatorio = True
        Me.MontoPagadoCuadroDeTexto.ParametroID = 0
        Me.MontoPagadoCuadroDeTexto.ReadOnly = True
        Me.MontoPagadoCuadroDeTexto.Size = New System.Drawing.Size(70, 20)
        Me.MontoPagadoCuadroDeTexto.TabIndex = 8
        Me.MontoPagadoCuadroDeTexto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.MontoPagadoCuadroDeTexto.ValorMaximo = 0.0R
        Me.MontoPagadoCuadroDeTexto.ValorMinimo = 0.0R
        '
        'butImprimirCuenta
        '
        Me.butImprimirCuenta.BackgroundImage = CType(resources.GetObject("butImprimirCuenta.BackgroundImage"), System.Drawing.Image)
        Me.butImprimirCuenta.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.butImprimirCuenta.Location = New System.Drawing.Point(90, 1)
        Me.butImprimirCuenta.Name = "butImprimirCuenta"
        Me.butImprimirCuenta.Size = New System.Drawing.Size(41, 36)
        Me.butImprimirCuenta.TabIndex = 1000000036
        Me.butImprimirCuenta.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.BackgroundImage = CType(resources.GetObject("Button1.BackgroundImage"), System.Drawing.Image)
        Me.Button1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button1.Location = New System.Drawing.Point(164, 2)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(41, 36)
        Me.Button1.TabIndex = 1000000037
        Me.Button1.UseVisualStyleBackColor = True
        '
        'txtCodigoProc
        '
        Me.txtCodigoProc.Location = New System.Drawing.Point(738, 277)
        Me.txtCodigoProc.Name = "txtCodigoProc"
        Me.txtCodigoProc.Size = New System.Drawing.Size(99, 20)
        Me.txtCodigoProc.TabIndex = 1000000052
        Me.txtCodigoProc.Visible = False
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(751, 261)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(67, 13)
        Me.Label11.TabIndex = 1000000053
        Me.Label11.Text = "Codigo barra"
        '
        'cboAlmacen1
        '
        Me.cboAlmacen1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAlmacen1.FormattingEnabled = True
        Me.cboAlmacen1.Location = New System.Drawing.Point(148, 148)
        Me.cboAlmacen1.Name = "cboAlmacen1"
        Me.cboAlmacen1.Size = New System.Drawing.Size(252, 21)
        Me.cboAlmacen1.TabIndex = 1000000101
        '
        'DescuentoCuadroDeTexto
        '
        Me.DescuentoCuadroDeTexto.EsUnicoCampo = ""
        Me.DescuentoCuadroDeTexto.EsUnicoCampoID = ""
        Me.DescuentoCuadroDeTexto.EsUnicoID = 0
        Me.DescuentoCuadroDeTexto.EsUnicoTabla = ""
        Me.DescuentoCuadroDeTexto.Location = New System.Drawing.Point(75, 30)
        Me.DescuentoCuadroDeTexto.Margin = New System.Windows.Forms.Padding(2)
        Me.DescuentoCuadroDeTexto.Minimo = 0
        Me.DescuentoCuadroDeTexto.Modificado = False
        Me.DescuentoCuadroDeTexto.Name = "DescuentoCuadroDeTexto"
        Me.DescuentoCuadroDeTexto.Numerico_EsNumerico = True
        Me.DescuentoCuadroDeTexto.Numerico_NumeroDecimales = 0
        Me.DescuentoCuadroDeTexto.Numerico_SeparadorMiles = False
        Me.DescuentoCuadroDeTexto.Obligatorio = True
        Me.DescuentoCuadroDeTexto.ParametroID = 0
        Me.DescuentoCuadroDeTexto.Size = New System.Drawing.Size(70, 20)
        Me.DescuentoCuadroDeTexto.TabIndex = 1000000102
        Me.DescuentoCuadroDeTexto.Text = "0"
        Me.DescuentoCuadroDeTexto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.DescuentoCuadroDeTexto.ValorMaximo = 0.0R
        Me.DescuentoCuadroDeTexto.ValorMinimo = 0.0R
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(8, 28)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(62, 23)
        Me.Button2.TabIndex = 1000000105
        Me.Button2.Text = "&Calcular"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'gbDescuento
        '
        Me.gbDescuento.Controls.Add(Me.Button2)
        Me.gbDescuento.Controls.Add(Label14)
        Me.gbDescuento.Controls.Add(Me.DescuentoCuadroDeTexto)
        Me.gbDescuento.Location = New System.Drawing.Point(740, 93)
        Me.gbDescuento.Name = "gbDescuento"
        Me.gbDescuento.Size = New System.Drawing.Size(171, 65)
        Me.gbDescuento.TabIndex = 1000000106
        Me.gbDescuento.TabStop = False
        Me.gbDescuento.Text = "Calcular Descuento Factura "
        Me.gbDescuento.Visible = False
        '
        'gbICE
        '
        Me.gbICE.Controls.Add(Me.Button3)
        Me.gbICE.Controls.Add(Label15)
        Me.gbICE.Controls.Add(Me.MontoICECuadroDeTexto)
        Me.gbICE.Location = New System.Drawing.Point(740, 185)
        Me.gbICE.Name = "gbICE"
        Me.gbICE.Size = New System.Drawing.Size(171, 64)
        Me.gbICE.TabIndex = 1000000107
        Me.gbICE.TabStop = False
        Me.gbICE.Text = "Calcular ICE"
        Me.gbICE.Visible = False
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(8, 28)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(62, 23)
        Me.Button3.TabIndex = 1000000105
        Me.Button3.Text = "&Aplicar"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'MontoICECuadroDeTexto
        '
        Me.MontoICECuadroDeTexto.EsUnicoCampo = ""
        Me.MontoICECuadroDeTexto.EsUnicoCampoID = ""
        Me.MontoICECuadroDeTexto.EsUnicoID = 0
        Me.MontoICECuadroDeTexto.EsUnicoTabla = ""
        Me.MontoICECuadroDeTexto.Location = New System.Drawing.Point(74, 28)
        Me.MontoICECuadroDeTexto.Margin = New System.Windows.Forms.Padding(2)
        Me.MontoICECuadroDeTexto.Minimo = 0
        Me.MontoICECuadroDeTexto.Modificado = False
        Me.MontoICECuadroDeTexto.Name = "MontoICECuadroDeTexto"
        Me.MontoICECuadroDeTexto.Numerico_EsNumerico = True
        Me.MontoICECuadroDeTexto.Numerico_NumeroDecimales = 0
        Me.MontoICECuadroDeTexto.Numerico_SeparadorMiles = False
        Me.MontoICECuadroDeTexto.Obligatorio = True
        Me.MontoICECuadroDeTexto.ParametroID = 0
        Me.MontoICECuadroDeTexto.Size = New System.Drawing.Size(70, 20)
        Me.MontoICECuadroDeTexto.TabIndex = 1000000102
        Me.MontoICECuadroDeTexto.Text = "0"
        Me.MontoICECuadroDeTexto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.MontoICECuadroDeTexto.ValorMaximo = 0.0R
        Me.MontoICECuadroDeTexto.ValorMinimo = 0.0R
        '
        'chbDescuento
        '
        Me.chbDescuento.AutoSize = True
        Me.chbDescuento.Location = New System.Drawing.Point(740, 58)
        Me.chbDescuento.Name = "chbDescuento"
        Me.chbDescuento.Size = New System.Drawing.Size(78, 17)
        Me.chbDescuento.TabIndex = 1000000108
        Me.chbDescuento.Text = "Descuento"
        Me.chbDescuento.UseVisualStyleBackColor = True
        '
        'chbICE
        '
        Me.chbICE.AutoSize = True
        Me.chbICE.Location = New System.Drawing.Point(851, 58)
        Me.chbICE.Name = "chbICE"
        Me.chbICE.Size = New System.Drawing.Size(43, 17)
        Me.chbICE.TabIndex = 1000000109
        Me.chbICE.Text = "ICE"
        Me.chbICE.UseVisualStyleBackColor = True
        '
        'BtnBuscar
        '
        Me.BtnBuscar.Image = CType(resources.GetObject("BtnBuscar.Image"), System.Drawing.Image)
        Me.BtnBuscar.Location = New System.Drawing.Point(435, 116)
        Me.BtnBuscar.Name = "BtnBuscar"
        Me.BtnBuscar.Size = New System.Drawing.Size(28, 25)
        Me.BtnBuscar.TabIndex = 1000000110
        Me.BtnBuscar.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(875, 259)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(59, 37)
        Me.Button4.TabIndex = 1000000111
        Me.Button4.Text = "Importar excel"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'cboTipoCompra
        '
        Me.cboTipoCompra.FormattingEnabled = True
        Me.cboTipoCompra.Items.AddRange(New Object() {"Bonificacion", "Consignacion", "Compra normal"})
        Me.cboTipoCompra.Location = New System.Drawing.Point(359, 54)
        Me.cboTipoCompra.Name = "cboTipoCompra"
        Me.cboTipoCompra.Size = New System.Drawing.Size(125, 21)
        Me.cboTipoCompra.TabIndex = 1000000112
        Me.cboTipoCompra.Text = "Compra normal"
        Me.cboTipoCompra.Visible = False
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(273, 58)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(84, 13)
        Me.Label13.TabIndex = 1000000113
        Me.Label13.Text = "Tipo de compra:"
        Me.Label13.Visible = False
        '
        'frmEntCompras
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(938, 637)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.cboTipoCompra)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.BtnBuscar)
        Me.Controls.Add(Me.chbICE)
        Me.Controls.Add(Me.chbDescuento)
        Me.Controls.Add(Me.gbICE)
        Me.Controls.Add(Me.gbDescuento)
        Me.Controls.Add(Me.cboAlmacen1)
        Me.Controls.Add(Label12)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.txtCodigoProc)
        Me.Controls.Add(Label10)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.butImprimirCuenta)
        Me.Controls.Add(Me.ComentariosCuadroDeTexto)
        Me.Controls.Add(Label9)
        Me.Controls.Add(Me.MontoPagadoCuadroDeTexto)
        Me.Controls.Add(Label8)
        Me.Controls.Add(Me.MontoRestanteCuadroDeTexto)
        Me.Controls.Add(Label7)
        Me.Controls.Add(Me.MontoProgramadoCuadroDeTexto)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.butProveedores)
        Me.Controls.Add(Label2)
        Me.Controls.Add(Me.ProveedorIDComboSYBEMEX)
        Me.Controls.Add(Label1)
        Me.Controls.Add(NroComprobanteLabel)
        Me.Controls.Add(Me.NroComprobanteCuadroDeTexto)
        Me.Controls.Add(FechaRecepcionLabel)
        Me.Controls.Add(Me.dtpFechaRecepcion)
        Me.Controls.Add(ImporteCompraLabel)
        Me.Controls.Add(Me.ImporteCompraCuadroDeTexto)
        Me.Controls.Add(ProveedorIDLabel)
        Me.Controls.Add(Me.Label6)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmEntCompras"
        Me.Text = " "
        Me.Controls.SetChildIndex(Me.Label6, 0)
        Me.Controls.SetChildIndex(ProveedorIDLabel, 0)
        Me.Controls.SetChildIndex(Me.ImporteCompraCuadroDeTexto, 0)
        Me.Controls.SetChildIndex(ImporteCompraLabel, 0)
        Me.Controls.SetChildIndex(Me.dtpFechaRecepcion, 0)
        Me.Controls.SetChildIndex(FechaRecepcionLabel, 0)
        Me.Controls.SetChildIndex(Me.NroComprobanteCuadroDeTexto, 0)
        Me.Controls.SetChildIndex(NroComprobanteLabel, 0)
        Me.Controls.SetChildIndex(Label1, 0)
        Me.Controls.SetChildIndex(Me.ProveedorIDComboSYBEMEX, 0)
        Me.Controls.SetChildIndex(Label2, 0)
        Me.Controls.SetChildIndex(Me.butProveedores, 0)
        Me.Controls.SetChildIndex(Me.TabControl1, 0)
        Me.Controls.SetChildIndex(Me.Label3, 0)
        Me.Controls.SetChildIndex(Me.Label4, 0)
        Me.Controls.SetChildIndex(Me.Label5, 0)
        Me.Controls.SetChildIndex(Me.MontoProgramadoCuadroDeTexto, 0)
        Me.Controls.SetChildIndex(Label7, 0)
        Me.Controls.SetChildIndex(Me.MontoRestanteCuadroDeTexto, 0)
        Me.Controls.SetChildIndex(Label8, 0)
        Me.Controls.SetChildIndex(Me.MontoPagadoCuadroDeTexto, 0)
        Me.Controls.SetChildIndex(Label9, 0)
        Me.Controls.SetChildIndex(Me.ComentariosCuadroDeTexto, 0)
        Me.Controls.SetChildIndex(Me.butImprimirCuenta, 0)
        Me.Controls.SetChildIndex(Me.Button1, 0)
        Me.Controls.SetChildIndex(Label10, 0)
        Me.Controls.SetChildIndex(Me.txtCodigoProc, 0)
        Me.Controls.SetChildIndex(Me.Label11, 0)
        Me.Controls.SetChildIndex(Label12, 0)
        Me.Controls.SetChildIndex(Me.cboAlmacen1, 0)
        Me.Controls.SetChildIndex(Me.gbDescuento, 0)
        Me.Controls.SetChildIndex(Me.gbICE, 0)
        Me.Controls.SetChildIndex(Me.txtTodoCorrecto, 0)
        Me.Controls.SetChildIndex(Me.chbDescuento, 0)
        Me.Controls.SetChildIndex(Me.chbICE, 0)
        Me.Controls.SetChildIndex(Me.BtnBuscar, 0)
        Me.Controls.SetChildIndex(Me.Button4, 0)
        Me.Controls.SetChildIndex(Me.cboTipoCompra, 0)
        Me.Controls.SetChildIndex(Me.Label13, 0)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.tsDetalleCompra.ResumeLayout(False)
        Me.tsDetalleCompra.PerformLayout()
        CType(Me.dgvDetalleCompra, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.tsPagos.ResumeLayout(False)
        Me.tsPagos.PerformLayout()
        CType(Me.dgvPagos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbDescuento.ResumeLayout(False)
        Me.gbDescuento.PerformLayout()
        Me.gbICE.ResumeLayout(False)
        Me.gbICE.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents NroComprobanteCuadroDeTexto As ControlConsumo.CuadroDeTexto
    Friend WithEvents dtpFechaRecepcion As System.Windows.Forms.DateTimePicker
    Friend WithEvents ImporteCompraCuadroDeTexto As ControlConsumo.CuadroDeTexto
    Friend WithEvents ProveedorIDComboSYBEMEX As ControlConsumo.ComboSYBEMEX
    Friend WithEvents ComentariosCuadroDeTexto As ControlConsumo.CuadroDeTexto
    Friend WithEvents butProveedores As System.Windows.Forms.Button
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents tsDetalleCompra As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbDetalleCompraInsertar As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbDetalleCompraModificar As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbDetalleCompraVer As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbDetalleCompraEliminar As System.Windows.Forms.ToolStripButton
    Friend WithEvents dgvDetalleCompra As System.Windows.Forms.DataGridView
    Friend WithEvents tsPagos As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbPagosInsertar As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbPagosModificar As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbPagosVer As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbPagosEliminar As System.Windows.Forms.ToolStripButton
    Friend WithEvents dgvPagos As System.Windows.Forms.DataGridView
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents MontoProgramadoCuadroDeTexto As ControlConsumo.CuadroDeTexto
    Friend WithEvents MontoRestanteCuadroDeTexto As ControlConsumo.CuadroDeTexto
    Friend WithEvents MontoPagadoCuadroDeTexto As ControlConsumo.CuadroDeTexto
    Friend WithEvents butImprimirCuenta As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents txtCodigoProc As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents cboAlmacen1 As ControlConsumo.ComboSYBEMEX
    Friend WithEvents DescuentoCuadroDeTexto As ControlConsumo.CuadroDeTexto
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents gbDescuento As System.Windows.Forms.GroupBox
    Friend WithEvents gbICE As System.Windows.Forms.GroupBox
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents MontoICECuadroDeTexto As ControlConsumo.CuadroDeTexto
    Friend WithEvents chbDescuento As System.Windows.Forms.CheckBox
    Friend WithEvents chbICE As System.Windows.Forms.CheckBox
    Friend WithEvents BtnBuscar As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents cboTipoCompra As System.Windows.Forms.ComboBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
End Class
