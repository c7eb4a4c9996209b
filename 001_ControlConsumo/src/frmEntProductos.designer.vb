Partial Class frmEntProductos
    Inherits ControlConsumo.FrmAHeredarEnt2

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim NombreLabel As System.Windows.Forms.Label
        Dim Label6 As System.Windows.Forms.Label
        Dim Label16 As System.Windows.Forms.Label
        Dim Label17 As System.Windows.Forms.Label
        Dim PrecioLabel As System.Windows.Forms.Label
        Dim Label4 As System.Windows.Forms.Label
        Dim Label5 As System.Windows.Forms.Label
        Dim Label21 As System.Windows.Forms.Label
        Dim FechaModificacionPrecioLabel As System.Windows.Forms.Label
        Dim Label3 As System.Windows.Forms.Label
        Dim Label2 As System.Windows.Forms.Label
        Dim Label9 As System.Windows.Forms.Label
        Dim Label13 As System.Windows.Forms.Label
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEntProductos))
        Me.chbTienePreparacion = New System.Windows.Forms.CheckBox()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.tsPreparaciones = New System.Windows.Forms.ToolStrip()
        Me.tsbPreparacionesInsertar = New System.Windows.Forms.ToolStripButton()
        Me.tsbPreparacionesModificar = New System.Windows.Forms.ToolStripButton()
        Me.tsbPreparacionesVer = New System.Windows.Forms.ToolStripButton()
        Me.tsbPreparacionesEliminar = New System.Windows.Forms.ToolStripButton()
        Me.dgvPreparaciones = New System.Windows.Forms.DataGridView()
        Me.chbEsCombo = New System.Windows.Forms.CheckBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.chbBorrado = New System.Windows.Forms.CheckBox()
        Me.txtOrden = New ControlConsumo.CuadroDeTexto()
        Me.cboUnidadSIN = New ControlConsumo.ComboSYBEMEX()
        Me.DescripcionCuadroDeTexto = New ControlConsumo.CuadroDeTexto()
        Me.PrecioCuadroDeTexto = New ControlConsumo.CuadroDeTexto()
        Me.cbotipoProducto = New ControlConsumo.ComboSYBEMEX()
        Me.chbHabilitado = New System.Windows.Forms.CheckBox()
        Me.lblDescripcion = New System.Windows.Forms.Label()
        Me.txtNombre = New System.Windows.Forms.TextBox()
        Me.cboPresentacion = New ControlConsumo.ComboSYBEMEX()
        Me.tabPagePrecioExtra = New System.Windows.Forms.TabPage()
        Me.dgvPrecioExtra = New System.Windows.Forms.DataGridView()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.cboTipoProductoPY = New ControlConsumo.ComboSYBEMEX()
        Me.chbHabilitadoPY = New System.Windows.Forms.CheckBox()
        Me.gbDelivery = New System.Windows.Forms.GroupBox()
        Me.butCombosPEdidosYadisable = New System.Windows.Forms.Button()
        Me.butCombPYhabilitar = New System.Windows.Forms.Button()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtCodigoPY = New ControlConsumo.CuadroDeTexto()
        Me.txtLinkFoto = New ControlConsumo.CuadroDeTexto()
        Me.lblLinkFoto = New System.Windows.Forms.Label()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.chbManejaSerie = New System.Windows.Forms.CheckBox()
        Me.chbManejaImei = New System.Windows.Forms.CheckBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.chbRecipiente = New System.Windows.Forms.CheckBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.cboExtraEnMesa = New ControlConsumo.ComboSYBEMEX()
        Me.cboExtraLlevar = New ControlConsumo.ComboSYBEMEX()
        Me.lblTiempoPrepMin = New System.Windows.Forms.Label()
        Me.lblTiempoPrep = New System.Windows.Forms.Label()
        Me.chbPorPeso = New System.Windows.Forms.CheckBox()
        Me.chbEscogePersonal = New System.Windows.Forms.CheckBox()
        Me.gbAgrupaciones = New System.Windows.Forms.GroupBox()
        Me.cboGrupo = New ControlConsumo.ComboSYBEMEX()
        Me.CantGrupotxt = New ControlConsumo.CuadroDeTexto()
        Me.lblGrupo = New System.Windows.Forms.Label()
        Me.lblGrupoCant = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtTiempoPrep = New ControlConsumo.CuadroDeTexto()
        Me.ComisionCuadroDeTexto = New ControlConsumo.CuadroDeTexto()
        Me.txtCantPaquetes = New ControlConsumo.CuadroDeTexto()
        Me.txtDiasUtiles = New ControlConsumo.CuadroDeTexto()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.lblCantPaquetes = New System.Windows.Forms.Label()
        Me.lblCantDiasUtiles = New System.Windows.Forms.Label()
        Me.FechaModificacionPrecioDateTimePicker = New System.Windows.Forms.DateTimePicker()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.lblCostoBruto = New System.Windows.Forms.Label()
        Me.lblCosto = New System.Windows.Forms.Label()
        Me.txtICEporcent = New ControlConsumo.CuadroDeTexto()
        Me.gbFacturacionElectronica = New System.Windows.Forms.GroupBox()
        Me.cboActividad = New ControlConsumo.ComboSYBEMEX()
        Me.CboCodigoSIN = New ControlConsumo.ComboSYBEMEX()
        Me.txtCantidadStock = New ControlConsumo.CuadroDeTexto()
        Me.txtCantMl = New ControlConsumo.CuadroDeTexto()
        Me.txtICEFijo = New ControlConsumo.CuadroDeTexto()
        Me.txtCostoBruto = New ControlConsumo.CuadroDeTexto()
        Me.txtCosto = New ControlConsumo.CuadroDeTexto()
        Me.lblCEfijo = New System.Windows.Forms.Label()
        Me.lblProduccion = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lblCantidadMax = New System.Windows.Forms.Label()
        Me.CantidadMinimaCuadroDeTexto = New ControlConsumo.CuadroDeTexto()
        Me.lblCantidadMin = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.CantidadMaximaCuadroDeTexto = New ControlConsumo.CuadroDeTexto()
        Me.lblICEporcent = New System.Windows.Forms.Label()
        Me.cboCatProd = New ControlConsumo.ComboSYBEMEX()
        Me.cboUnidades = New ControlConsumo.ComboSYBEMEX()
        Me.TabControl2 = New System.Windows.Forms.TabControl()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.butDashabilitarTemp = New System.Windows.Forms.Button()
        Me.DtsProductos = New ControlConsumoLib.dtsProductos()
        Me.txtCodigo = New ControlConsumo.CuadroDeTexto()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        NombreLabel = New System.Windows.Forms.Label()
        Label6 = New System.Windows.Forms.Label()
        Label16 = New System.Windows.Forms.Label()
        Label17 = New System.Windows.Forms.Label()
        PrecioLabel = New System.Windows.Forms.Label()
        Label4 = New System.Windows.Forms.Label()
        Label5 = New System.Windows.Forms.Label()
        Label21 = New System.Windows.Forms.Label()
        FechaModificacionPrecioLabel = New System.Windows.Forms.Label()
        Label3 = New System.Windows.Forms.Label()
        Label2 = New System.Windows.Forms.Label()
        Label9 = New System.Windows.Forms.Label()
        Label13 = New System.Windows.Forms.Label()
        Me.TabControl1.SuspendLayout
        Me.TabPage1.SuspendLayout
        Me.tsPreparaciones.SuspendLayout
        CType(Me.dgvPreparaciones,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.PictureBox1,System.ComponentModel.ISupportInitialize).BeginInit
        Me.tabPagePrecioExtra.SuspendLayout
        CType(Me.dgvPrecioExtra,System.ComponentModel.ISupportInitialize).BeginInit
        Me.TabPage4.SuspendLayout
        Me.gbDelivery.SuspendLayout
        Me.TabPage3.SuspendLayout
        Me.GroupBox1.SuspendLayout
        Me.gbAgrupaciones.SuspendLayout
        Me.TabPage2.SuspendLayout
        Me.gbFacturacionElectronica.SuspendLayout
        Me.GroupBox2.SuspendLayout
        Me.TabControl2.SuspendLayout
        CType(Me.DtsProductos,System.ComponentModel.ISupportInitialize).BeginInit
        Me.SuspendLayout
        '
        'txtTodoCorrecto
        '
        Me.txtTodoCorrecto.BackColor = System.Drawing.Color.White
        '
        'Label6
        '
        Label6.AutoSize = true
        Label6.Location = New System.Drawing.Point(439, 49)
        Label6.Name = "Label6"
        Label6.Size = New System.Drawing.Size(39, 13)
        Label6.TabIndex = 1000000103
        Label6.Text = "Orden:"
        '
        'Label16
        '
        Label16.AutoSize = true
        Label16.Location = New System.Drawing.Point(5, 46)
        Label16.Name = "Label16"
        Label16.Size = New System.Drawing.Size(43, 13)
        Label16.TabIndex = 1000000120
        Label16.Text = "Codigo:"
        '
        'Label17
        '
        Label17.AutoSize = true
        Label17.Location = New System.Drawing.Point(4, 71)
        Label17.Name = "Label17"
        Label17.Size = New System.Drawing.Size(44, 13)
        Label17.TabIndex = 1000000123
        Label17.Text = "Unidad:"
        '
        'NombreLabel
        '
        NombreLabel.AutoSize = true
        NombreLabel.Location = New System.Drawing.Point(95, 110)
        NombreLabel.Name = "NombreLabel"
        NombreLabel.Size = New System.Drawing.Size(47, 13)
        NombreLabel.TabIndex = 1000000002
        NombreLabel.Text = "Nombre:"
        '
        'PrecioLabel
        '
        PrecioLabel.AutoSize = true
        PrecioLabel.Location = New System.Drawing.Point(71, 208)
        PrecioLabel.Name = "PrecioLabel"
        PrecioLabel.Size = New System.Drawing.Size(71, 13)
        PrecioLabel.TabIndex = 1000000011
        PrecioLabel.Text = "Precio Venta:"
        '
        'Label4
        '
        Label4.AutoSize = true
        Label4.Location = New System.Drawing.Point(61, 75)
        Label4.Name = "Label4"
        Label4.Size = New System.Drawing.Size(81, 13)
        Label4.TabIndex = 1000000028
        Label4.Text = "Tipo/Categoria:"
        '
        'Label5
        '
        Label5.AutoSize = true
        Label5.Location = New System.Drawing.Point(70, 145)
        Label5.Name = "Label5"
        Label5.Size = New System.Drawing.Size(72, 13)
        Label5.TabIndex = 1000000050
        Label5.Text = "Presentacion:"
        '
        'Label21
        '
        Label21.AutoSize = True
        Label21.Location = New System.Drawing.Point(242, 34)
        Label21.Name = "Label21"
        Label21.Size = New System.Drawing.Size(55, 13)
        Label21.TabIndex = 1000000126
        Label21.Text = "Categoria:"
        Label21.Visible = False
        '
        'FechaModificacionPrecioLabel
        '
        FechaModificacionPrecioLabel.AutoSize = true
        FechaModificacionPrecioLabel.Location = New System.Drawing.Point(29, 12)
        FechaModificacionPrecioLabel.Name = "FechaModificacionPrecioLabel"
        FechaModificacionPrecioLabel.Size = New System.Drawing.Size(93, 13)
        FechaModificacionPrecioLabel.TabIndex = 1000000010
        FechaModificacionPrecioLabel.Text = "Modificó el precio:"
        '
        'Label3
        '
        Label3.AutoSize = true
        Label3.Location = New System.Drawing.Point(1, 15)
        Label3.Name = "Label3"
        Label3.Size = New System.Drawing.Size(102, 13)
        Label3.TabIndex = 1000000018
        Label3.Text = "Cantidad contenido:"
        '
        'Label2
        '
        Label2.AutoSize = true
        Label2.Location = New System.Drawing.Point(38, 42)
        Label2.Name = "Label2"
        Label2.Size = New System.Drawing.Size(65, 13)
        Label2.TabIndex = 1000000016
        Label2.Text = "Stock Total:"
        '
        'Label9
        '
        Label9.AutoSize = true
        Label9.Location = New System.Drawing.Point(99, 49)
        Label9.Name = "Label9"
        Label9.Size = New System.Drawing.Size(43, 13)
        Label9.TabIndex = 1000000041
        Label9.Text = "Codigo:"
        '
        'Label13
        '
        Label13.AutoSize = true
        Label13.Location = New System.Drawing.Point(5, 23)
        Label13.Name = "Label13"
        Label13.Size = New System.Drawing.Size(37, 13)
        Label13.TabIndex = 1000000125
        Label13.Text = "Activ.:"
        '
        'chbTienePreparacion
        '
        Me.chbTienePreparacion.AutoSize = true
        Me.chbTienePreparacion.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chbTienePreparacion.Enabled = false
        Me.chbTienePreparacion.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.chbTienePreparacion.Location = New System.Drawing.Point(143, 447)
        Me.chbTienePreparacion.Name = "chbTienePreparacion"
        Me.chbTienePreparacion.Size = New System.Drawing.Size(159, 20)
        Me.chbTienePreparacion.TabIndex = 28
        Me.chbTienePreparacion.Text = "Tiene Preparacion:"
        Me.chbTienePreparacion.UseVisualStyleBackColor = true
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom)  _
            Or System.Windows.Forms.AnchorStyles.Left)  _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Location = New System.Drawing.Point(5, 447)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(708, 233)
        Me.TabControl1.TabIndex = 31
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.tsPreparaciones)
        Me.TabPage1.Controls.Add(Me.dgvPreparaciones)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(700, 207)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Preparaciones"
        Me.TabPage1.UseVisualStyleBackColor = true
        '
        'tsPreparaciones
        '
        Me.tsPreparaciones.Dock = System.Windows.Forms.DockStyle.Right
        Me.tsPreparaciones.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbPreparacionesInsertar, Me.tsbPreparacionesModificar, Me.tsbPreparacionesVer, Me.tsbPreparacionesEliminar})
        Me.tsPreparaciones.Location = New System.Drawing.Point(673, 3)
        Me.tsPreparaciones.Name = "tsPreparaciones"
        Me.tsPreparaciones.Size = New System.Drawing.Size(24, 201)
        Me.tsPreparaciones.TabIndex = 14
        Me.tsPreparaciones.Text = "ToolStrip1"
        '
        'tsbPreparacionesInsertar
        '
        Me.tsbPreparacionesInsertar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbPreparacionesInsertar.Image = My.Resources.Resources.Insertar__NET
        Me.tsbPreparacionesInsertar.Name = "tsbPreparacionesInsertar"
        Me.tsbPreparacionesInsertar.RightToLeftAutoMirrorImage = true
        Me.tsbPreparacionesInsertar.Size = New System.Drawing.Size(21, 20)
        Me.tsbPreparacionesInsertar.Text = "Insertar"
        Me.tsbPreparacionesInsertar.ToolTipText = "Nuevo"
        '
        'tsbPreparacionesModificar
        '
        Me.tsbPreparacionesModificar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbPreparacionesModificar.Image = My.Resources.Resources.Modificar__NET
        Me.tsbPreparacionesModificar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbPreparacionesModificar.Name = "tsbPreparacionesModificar"
        Me.tsbPreparacionesModificar.Size = New System.Drawing.Size(21, 20)
        Me.tsbPreparacionesModificar.Text = "Modificar"
        Me.tsbPreparacionesModificar.ToolTipText = "Modificar"
        '
        'tsbPreparacionesVer
        '
        Me.tsbPreparacionesVer.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbPreparacionesVer.Image = My.Resources.Resources.Ver__NET
        Me.tsbPreparacionesVer.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbPreparacionesVer.Name = "tsbPreparacionesVer"
        Me.tsbPreparacionesVer.Size = New System.Drawing.Size(21, 20)
        Me.tsbPreparacionesVer.Text = "Ver"
        '
        'tsbPreparacionesEliminar
        '
        Me.tsbPreparacionesEliminar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbPreparacionesEliminar.Image = My.Resources.Resources.Eliminar__NET
        Me.tsbPreparacionesEliminar.Name = "tsbPreparacionesEliminar"
        Me.tsbPreparacionesEliminar.RightToLeftAutoMirrorImage = true
        Me.tsbPreparacionesEliminar.Size = New System.Drawing.Size(21, 20)
        Me.tsbPreparacionesEliminar.Text = "Eliminar"
        Me.tsbPreparacionesEliminar.ToolTipText = "Eliminar"
        '
        'dgvPreparaciones
        '
        Me.dgvPreparaciones.AllowUserToAddRows = false
        Me.dgvPreparaciones.AllowUserToDeleteRows = false
        Me.dgvPreparaciones.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom)  _
            Or System.Windows.Forms.AnchorStyles.Left)  _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.dgvPreparaciones.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvPreparaciones.Location = New System.Drawing.Point(0, 0)
        Me.dgvPreparaciones.Name = "dgvPreparaciones"
        Me.dgvPreparaciones.ReadOnly = true
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Info
        Me.dgvPreparaciones.RowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvPreparaciones.RowTemplate.Height = 24
        Me.dgvPreparaciones.Size = New System.Drawing.Size(670, 203)
        Me.dgvPreparaciones.TabIndex = 32
        '
        'chbEsCombo
        '
        Me.chbEsCombo.AutoSize = true
        Me.chbEsCombo.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chbEsCombo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.chbEsCombo.Location = New System.Drawing.Point(440, 447)
        Me.chbEsCombo.Name = "chbEsCombo"
        Me.chbEsCombo.Size = New System.Drawing.Size(97, 20)
        Me.chbEsCombo.TabIndex = 29
        Me.chbEsCombo.Text = "Es Combo"
        Me.chbEsCombo.UseVisualStyleBackColor = true
        '
        'PictureBox1
        '
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox1.Location = New System.Drawing.Point(535, 44)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(171, 124)
        Me.PictureBox1.TabIndex = 1000000096
        Me.PictureBox1.TabStop = false
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'chbBorrado
        '
        Me.chbBorrado.AutoSize = true
        Me.chbBorrado.Location = New System.Drawing.Point(641, 449)
        Me.chbBorrado.Name = "chbBorrado"
        Me.chbBorrado.Size = New System.Drawing.Size(63, 17)
        Me.chbBorrado.TabIndex = 30
        Me.chbBorrado.Text = "Borrado"
        Me.chbBorrado.UseVisualStyleBackColor = false
        Me.chbBorrado.Visible = false
        '
        'txtOrden
        '
        Me.txtOrden.BackColor = System.Drawing.Color.White
        Me.txtOrden.EsUnicoCampo = ""
        Me.txtOrden.EsUnicoCampoID = ""
        Me.txtOrden.EsUnicoID = 0
        Me.txtOrden.EsUnicoTabla = ""
        Me.txtOrden.Location = New System.Drawing.Point(480, 45)
        Me.txtOrden.Minimo = 0
        Me.txtOrden.Modificado = false
        Me.txtOrden.Name = "txtOrden"
        Me.txtOrden.Numerico_EsNumerico = true
        Me.txtOrden.Numerico_NumeroDecimales = 0
        Me.txtOrden.Numerico_SeparadorMiles = false
        Me.txtOrden.Obligatorio = false
        Me.txtOrden.ParametroID = 0
        Me.txtOrden.Size = New System.Drawing.Size(48, 20)
        Me.txtOrden.TabIndex = 999999
        Me.txtOrden.Text = "0"
        Me.txtOrden.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtOrden.ValorMaximo = 0R
        Me.txtOrden.ValorMinimo = 0R
        '
        'cboUnidadSIN
        '
        Me.cboUnidadSIN.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboUnidadSIN.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboUnidadSIN.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUnidadSIN.FormattingEnabled = true
        Me.cboUnidadSIN.Location = New System.Drawing.Point(47, 66)
        Me.cboUnidadSIN.Name = "cboUnidadSIN"
        Me.cboUnidadSIN.Size = New System.Drawing.Size(220, 21)
        Me.cboUnidadSIN.TabIndex = 1000000122
        '
        'DescripcionCuadroDeTexto
        '
        Me.DescripcionCuadroDeTexto.EsUnicoCampo = ""
        Me.DescripcionCuadroDeTexto.EsUnicoCampoID = ""
        Me.DescripcionCuadroDeTexto.EsUnicoID = 0
        Me.DescripcionCuadroDeTexto.EsUnicoTabla = ""
        Me.DescripcionCuadroDeTexto.Location = New System.Drawing.Point(145, 165)
        Me.DescripcionCuadroDeTexto.MaxLength = 200
        Me.DescripcionCuadroDeTexto.Minimo = 0
        Me.DescripcionCuadroDeTexto.Modificado = false
        Me.DescripcionCuadroDeTexto.Multiline = true
        Me.DescripcionCuadroDeTexto.Name = "DescripcionCuadroDeTexto"
        Me.DescripcionCuadroDeTexto.Numerico_EsNumerico = false
        Me.DescripcionCuadroDeTexto.Numerico_NumeroDecimales = 0
        Me.DescripcionCuadroDeTexto.Numerico_SeparadorMiles = false
        Me.DescripcionCuadroDeTexto.Obligatorio = false
        Me.DescripcionCuadroDeTexto.ParametroID = 0
        Me.DescripcionCuadroDeTexto.Size = New System.Drawing.Size(384, 37)
        Me.DescripcionCuadroDeTexto.TabIndex = 5
        Me.DescripcionCuadroDeTexto.ValorMaximo = 0R
        Me.DescripcionCuadroDeTexto.ValorMinimo = 0R
        '
        'PrecioCuadroDeTexto
        '
        Me.PrecioCuadroDeTexto.EsUnicoCampo = ""
        Me.PrecioCuadroDeTexto.EsUnicoCampoID = ""
        Me.PrecioCuadroDeTexto.EsUnicoID = 0
        Me.PrecioCuadroDeTexto.EsUnicoTabla = ""
        Me.PrecioCuadroDeTexto.Location = New System.Drawing.Point(145, 205)
        Me.PrecioCuadroDeTexto.Minimo = 0
        Me.PrecioCuadroDeTexto.Modificado = false
        Me.PrecioCuadroDeTexto.Name = "PrecioCuadroDeTexto"
        Me.PrecioCuadroDeTexto.Numerico_EsNumerico = true
        Me.PrecioCuadroDeTexto.Numerico_NumeroDecimales = 2
        Me.PrecioCuadroDeTexto.Numerico_SeparadorMiles = true
        Me.PrecioCuadroDeTexto.Obligatorio = true
        Me.PrecioCuadroDeTexto.ParametroID = 0
        Me.PrecioCuadroDeTexto.Size = New System.Drawing.Size(71, 20)
        Me.PrecioCuadroDeTexto.TabIndex = 6
        Me.PrecioCuadroDeTexto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.PrecioCuadroDeTexto.ValorMaximo = 0R
        Me.PrecioCuadroDeTexto.ValorMinimo = 0R
        '
        'cbotipoProducto
        '
        Me.cbotipoProducto.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cbotipoProducto.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbotipoProducto.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbotipoProducto.FormattingEnabled = true
        Me.cbotipoProducto.Location = New System.Drawing.Point(145, 71)
        Me.cbotipoProducto.Name = "cbotipoProducto"
        Me.cbotipoProducto.Size = New System.Drawing.Size(384, 21)
        Me.cbotipoProducto.TabIndex = 2
        '
        'chbHabilitado
        '
        Me.chbHabilitado.AutoSize = true
        Me.chbHabilitado.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chbHabilitado.Location = New System.Drawing.Point(255, 209)
        Me.chbHabilitado.Name = "chbHabilitado"
        Me.chbHabilitado.Size = New System.Drawing.Size(142, 17)
        Me.chbHabilitado.TabIndex = 9
        Me.chbHabilitado.Text = "Habilitado para la Venta:"
        Me.chbHabilitado.UseVisualStyleBackColor = true
        '
        'lblDescripcion
        '
        Me.lblDescripcion.AutoSize = true
        Me.lblDescripcion.Location = New System.Drawing.Point(76, 177)
        Me.lblDescripcion.Name = "lblDescripcion"
        Me.lblDescripcion.Size = New System.Drawing.Size(66, 13)
        Me.lblDescripcion.TabIndex = 1000000044
        Me.lblDescripcion.Text = "Descripcion:"
        '
        'txtNombre
        '
        Me.txtNombre.Location = New System.Drawing.Point(145, 95)
        Me.txtNombre.MaxLength = 100
        Me.txtNombre.Multiline = true
        Me.txtNombre.Name = "txtNombre"
        Me.txtNombre.Size = New System.Drawing.Size(383, 43)
        Me.txtNombre.TabIndex = 3
        '
        'cboPresentacion
        '
        Me.cboPresentacion.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboPresentacion.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboPresentacion.FormattingEnabled = true
        Me.cboPresentacion.Location = New System.Drawing.Point(145, 141)
        Me.cboPresentacion.Name = "cboPresentacion"
        Me.cboPresentacion.Size = New System.Drawing.Size(215, 21)
        Me.cboPresentacion.TabIndex = 4
        '
        'tabPagePrecioExtra
        '
        Me.tabPagePrecioExtra.Controls.Add(Me.dgvPrecioExtra)
        Me.tabPagePrecioExtra.Location = New System.Drawing.Point(4, 22)
        Me.tabPagePrecioExtra.Name = "tabPagePrecioExtra"
        Me.tabPagePrecioExtra.Padding = New System.Windows.Forms.Padding(3)
        Me.tabPagePrecioExtra.Size = New System.Drawing.Size(686, 188)
        Me.tabPagePrecioExtra.TabIndex = 3
        Me.tabPagePrecioExtra.Text = "Precio Extra"
        Me.tabPagePrecioExtra.UseVisualStyleBackColor = true
        '
        'dgvPrecioExtra
        '
        Me.dgvPrecioExtra.AllowUserToAddRows = false
        Me.dgvPrecioExtra.AllowUserToDeleteRows = false
        Me.dgvPrecioExtra.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvPrecioExtra.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvPrecioExtra.Location = New System.Drawing.Point(3, 3)
        Me.dgvPrecioExtra.Name = "dgvPrecioExtra"
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Info
        Me.dgvPrecioExtra.RowsDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvPrecioExtra.RowTemplate.Height = 24
        Me.dgvPrecioExtra.Size = New System.Drawing.Size(680, 182)
        Me.dgvPrecioExtra.TabIndex = 33
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Label21)
        Me.TabPage4.Controls.Add(Me.cboTipoProductoPY)
        Me.TabPage4.Controls.Add(Me.chbHabilitadoPY)
        Me.TabPage4.Controls.Add(Me.gbDelivery)
        Me.TabPage4.Controls.Add(Me.Label18)
        Me.TabPage4.Controls.Add(Me.txtCodigoPY)
        Me.TabPage4.Controls.Add(Me.txtLinkFoto)
        Me.TabPage4.Controls.Add(Me.lblLinkFoto)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(686, 188)
        Me.TabPage4.TabIndex = 2
        Me.TabPage4.Text = "Pedidos Ya"
        Me.TabPage4.UseVisualStyleBackColor = true
        '
        'cboTipoProductoPY
        '
        Me.cboTipoProductoPY.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboTipoProductoPY.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboTipoProductoPY.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTipoProductoPY.FormattingEnabled = true
        Me.cboTipoProductoPY.Location = New System.Drawing.Point(300, 30)
        Me.cboTipoProductoPY.Name = "cboTipoProductoPY"
        Me.cboTipoProductoPY.Size = New System.Drawing.Size(223, 21)
        Me.cboTipoProductoPY.TabIndex = 1000000125
        Me.cboTipoProductoPY.Visible = false
        '
        'chbHabilitadoPY
        '
        Me.chbHabilitadoPY.AutoSize = true
        Me.chbHabilitadoPY.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chbHabilitadoPY.Location = New System.Drawing.Point(68, 9)
        Me.chbHabilitadoPY.Name = "chbHabilitadoPY"
        Me.chbHabilitadoPY.Size = New System.Drawing.Size(73, 17)
        Me.chbHabilitadoPY.TabIndex = 1000000124
        Me.chbHabilitadoPY.Text = "Habilitado"
        Me.chbHabilitadoPY.UseVisualStyleBackColor = true
        '
        'gbDelivery
        '
        Me.gbDelivery.Controls.Add(Me.butCombosPEdidosYadisable)
        Me.gbDelivery.Controls.Add(Me.butCombPYhabilitar)
        Me.gbDelivery.Location = New System.Drawing.Point(126, 87)
        Me.gbDelivery.Name = "gbDelivery"
        Me.gbDelivery.Size = New System.Drawing.Size(201, 56)
        Me.gbDelivery.TabIndex = 1000000115
        Me.gbDelivery.TabStop = false
        Me.gbDelivery.Text = "Combos Pedidos Ya"
        '
        'butCombosPEdidosYadisable
        '
        Me.butCombosPEdidosYadisable.Location = New System.Drawing.Point(118, 19)
        Me.butCombosPEdidosYadisable.Name = "butCombosPEdidosYadisable"
        Me.butCombosPEdidosYadisable.Size = New System.Drawing.Size(75, 23)
        Me.butCombosPEdidosYadisable.TabIndex = 1000000114
        Me.butCombosPEdidosYadisable.Text = "Deshabilitar"
        Me.butCombosPEdidosYadisable.UseVisualStyleBackColor = true
        '
        'butCombPYhabilitar
        '
        Me.butCombPYhabilitar.Location = New System.Drawing.Point(27, 19)
        Me.butCombPYhabilitar.Name = "butCombPYhabilitar"
        Me.butCombPYhabilitar.Size = New System.Drawing.Size(75, 23)
        Me.butCombPYhabilitar.TabIndex = 1000000113
        Me.butCombPYhabilitar.Text = "Habilitar"
        Me.butCombPYhabilitar.UseVisualStyleBackColor = true
        '
        'Label18
        '
        Me.Label18.AutoSize = true
        Me.Label18.Location = New System.Drawing.Point(60, 35)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(58, 13)
        Me.Label18.TabIndex = 1000000123
        Me.Label18.Text = "SKU PeYa"
        '
        'txtCodigoPY
        '
        Me.txtCodigoPY.BackColor = System.Drawing.Color.White
        Me.txtCodigoPY.EsUnicoCampo = "CodigoPY"
        Me.txtCodigoPY.EsUnicoCampoID = "ID"
        Me.txtCodigoPY.EsUnicoID = 0
        Me.txtCodigoPY.EsUnicoTabla = "Productos"
        Me.txtCodigoPY.Location = New System.Drawing.Point(126, 32)
        Me.txtCodigoPY.MaxLength = 50
        Me.txtCodigoPY.Minimo = 0
        Me.txtCodigoPY.Modificado = false
        Me.txtCodigoPY.Name = "txtCodigoPY"
        Me.txtCodigoPY.Numerico_EsNumerico = false
        Me.txtCodigoPY.Numerico_NumeroDecimales = 0
        Me.txtCodigoPY.Numerico_SeparadorMiles = false
        Me.txtCodigoPY.Obligatorio = false
        Me.txtCodigoPY.ParametroID = 0
        Me.txtCodigoPY.Size = New System.Drawing.Size(99, 20)
        Me.txtCodigoPY.TabIndex = 1000000113
        Me.txtCodigoPY.Text = "0"
        Me.txtCodigoPY.ValorMaximo = 0R
        Me.txtCodigoPY.ValorMinimo = 0R
        Me.txtCodigoPY.Visible = false
        '
        'txtLinkFoto
        '
        Me.txtLinkFoto.EsUnicoCampo = "CodigoPY"
        Me.txtLinkFoto.EsUnicoCampoID = "ID"
        Me.txtLinkFoto.EsUnicoID = 0
        Me.txtLinkFoto.EsUnicoTabla = "Productos"
        Me.txtLinkFoto.Location = New System.Drawing.Point(126, 58)
        Me.txtLinkFoto.MaxLength = 255
        Me.txtLinkFoto.Minimo = 0
        Me.txtLinkFoto.Modificado = false
        Me.txtLinkFoto.Name = "txtLinkFoto"
        Me.txtLinkFoto.Numerico_EsNumerico = false
        Me.txtLinkFoto.Numerico_NumeroDecimales = 0
        Me.txtLinkFoto.Numerico_SeparadorMiles = false
        Me.txtLinkFoto.Obligatorio = false
        Me.txtLinkFoto.ParametroID = 0
        Me.txtLinkFoto.Size = New System.Drawing.Size(399, 20)
        Me.txtLinkFoto.TabIndex = 1000000121
        Me.txtLinkFoto.ValorMaximo = 0R
        Me.txtLinkFoto.ValorMinimo = 0R
        Me.txtLinkFoto.Visible = false
        '
        'lblLinkFoto
        '
        Me.lblLinkFoto.AutoSize = true
        Me.lblLinkFoto.Location = New System.Drawing.Point(69, 61)
        Me.lblLinkFoto.Name = "lblLinkFoto"
        Me.lblLinkFoto.Size = New System.Drawing.Size(51, 13)
        Me.lblLinkFoto.TabIndex = 1000000122
        Me.lblLinkFoto.Text = "Link Foto"
        Me.lblLinkFoto.Visible = false
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.chbManejaSerie)
        Me.TabPage3.Controls.Add(Me.chbManejaImei)
        Me.TabPage3.Controls.Add(Me.GroupBox1)
        Me.TabPage3.Controls.Add(Me.lblTiempoPrepMin)
        Me.TabPage3.Controls.Add(Me.lblTiempoPrep)
        Me.TabPage3.Controls.Add(Me.chbPorPeso)
        Me.TabPage3.Controls.Add(Me.chbEscogePersonal)
        Me.TabPage3.Controls.Add(Me.gbAgrupaciones)
        Me.TabPage3.Controls.Add(Me.Label12)
        Me.TabPage3.Controls.Add(Me.txtTiempoPrep)
        Me.TabPage3.Controls.Add(Me.ComisionCuadroDeTexto)
        Me.TabPage3.Controls.Add(Me.txtCantPaquetes)
        Me.TabPage3.Controls.Add(Me.txtDiasUtiles)
        Me.TabPage3.Controls.Add(Me.Label10)
        Me.TabPage3.Controls.Add(Me.lblCantPaquetes)
        Me.TabPage3.Controls.Add(Me.lblCantDiasUtiles)
        Me.TabPage3.Controls.Add(FechaModificacionPrecioLabel)
        Me.TabPage3.Controls.Add(Me.FechaModificacionPrecioDateTimePicker)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(686, 188)
        Me.TabPage3.TabIndex = 1
        Me.TabPage3.Text = "Varios"
        Me.TabPage3.UseVisualStyleBackColor = true
        '
        'chbManejaSerie
        '
        Me.chbManejaSerie.AutoSize = true
        Me.chbManejaSerie.Location = New System.Drawing.Point(363, 156)
        Me.chbManejaSerie.Name = "chbManejaSerie"
        Me.chbManejaSerie.Size = New System.Drawing.Size(88, 17)
        Me.chbManejaSerie.TabIndex = 1000000131
        Me.chbManejaSerie.Text = "Maneja Serie"
        Me.chbManejaSerie.UseVisualStyleBackColor = false
        Me.chbManejaSerie.Visible = false
        '
        'chbManejaImei
        '
        Me.chbManejaImei.AutoSize = true
        Me.chbManejaImei.Location = New System.Drawing.Point(457, 156)
        Me.chbManejaImei.Name = "chbManejaImei"
        Me.chbManejaImei.Size = New System.Drawing.Size(83, 17)
        Me.chbManejaImei.TabIndex = 1000000130
        Me.chbManejaImei.Text = "Maneja Imei"
        Me.chbManejaImei.UseVisualStyleBackColor = false
        Me.chbManejaImei.Visible = false
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chbRecipiente)
        Me.GroupBox1.Controls.Add(Me.Label20)
        Me.GroupBox1.Controls.Add(Me.Label19)
        Me.GroupBox1.Controls.Add(Me.cboExtraEnMesa)
        Me.GroupBox1.Controls.Add(Me.cboExtraLlevar)
        Me.GroupBox1.Location = New System.Drawing.Point(26, 89)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(316, 84)
        Me.GroupBox1.TabIndex = 1000000129
        Me.GroupBox1.TabStop = false
        Me.GroupBox1.Text = "Insumos Extras"
        '
        'chbRecipiente
        '
        Me.chbRecipiente.AutoSize = true
        Me.chbRecipiente.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chbRecipiente.Location = New System.Drawing.Point(33, 64)
        Me.chbRecipiente.Name = "chbRecipiente"
        Me.chbRecipiente.Size = New System.Drawing.Size(175, 17)
        Me.chbRecipiente.TabIndex = 10
        Me.chbRecipiente.Text = "Cobrar extra Insumo para llevar:"
        Me.chbRecipiente.UseVisualStyleBackColor = true
        '
        'Label20
        '
        Me.Label20.AutoSize = true
        Me.Label20.Location = New System.Drawing.Point(16, 18)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(80, 13)
        Me.Label20.TabIndex = 1000000128
        Me.Label20.Text = "Comer en local:"
        '
        'Label19
        '
        Me.Label19.AutoSize = true
        Me.Label19.Location = New System.Drawing.Point(31, 41)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(64, 13)
        Me.Label19.TabIndex = 1000000127
        Me.Label19.Text = "Para Llevar:"
        '
        'cboExtraEnMesa
        '
        Me.cboExtraEnMesa.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboExtraEnMesa.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboExtraEnMesa.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboExtraEnMesa.FormattingEnabled = true
        Me.cboExtraEnMesa.Location = New System.Drawing.Point(98, 14)
        Me.cboExtraEnMesa.Name = "cboExtraEnMesa"
        Me.cboExtraEnMesa.Size = New System.Drawing.Size(212, 21)
        Me.cboExtraEnMesa.TabIndex = 1000000126
        '
        'cboExtraLlevar
        '
        Me.cboExtraLlevar.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboExtraLlevar.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboExtraLlevar.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboExtraLlevar.FormattingEnabled = true
        Me.cboExtraLlevar.Location = New System.Drawing.Point(98, 38)
        Me.cboExtraLlevar.Name = "cboExtraLlevar"
        Me.cboExtraLlevar.Size = New System.Drawing.Size(212, 21)
        Me.cboExtraLlevar.TabIndex = 1000000125
        '
        'lblTiempoPrepMin
        '
        Me.lblTiempoPrepMin.AutoSize = true
        Me.lblTiempoPrepMin.Location = New System.Drawing.Point(510, 129)
        Me.lblTiempoPrepMin.Name = "lblTiempoPrepMin"
        Me.lblTiempoPrepMin.Size = New System.Drawing.Size(27, 13)
        Me.lblTiempoPrepMin.TabIndex = 1000000124
        Me.lblTiempoPrepMin.Text = "Min."
        '
        'lblTiempoPrep
        '
        Me.lblTiempoPrep.AutoSize = true
        Me.lblTiempoPrep.Location = New System.Drawing.Point(348, 128)
        Me.lblTiempoPrep.Name = "lblTiempoPrep"
        Me.lblTiempoPrep.Size = New System.Drawing.Size(73, 13)
        Me.lblTiempoPrep.TabIndex = 1000000123
        Me.lblTiempoPrep.Text = "Tiempo Prep.:"
        '
        'chbPorPeso
        '
        Me.chbPorPeso.AutoSize = true
        Me.chbPorPeso.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chbPorPeso.Location = New System.Drawing.Point(54, 31)
        Me.chbPorPeso.Name = "chbPorPeso"
        Me.chbPorPeso.Size = New System.Drawing.Size(85, 17)
        Me.chbPorPeso.TabIndex = 11
        Me.chbPorPeso.Text = "Es por peso:"
        Me.chbPorPeso.UseVisualStyleBackColor = true
        '
        'chbEscogePersonal
        '
        Me.chbEscogePersonal.AutoSize = true
        Me.chbEscogePersonal.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chbEscogePersonal.Location = New System.Drawing.Point(26, 51)
        Me.chbEscogePersonal.Name = "chbEscogePersonal"
        Me.chbEscogePersonal.Size = New System.Drawing.Size(113, 17)
        Me.chbEscogePersonal.TabIndex = 12
        Me.chbEscogePersonal.Text = "Escoge vendedor:"
        Me.chbEscogePersonal.UseVisualStyleBackColor = true
        '
        'gbAgrupaciones
        '
        Me.gbAgrupaciones.Controls.Add(Me.cboGrupo)
        Me.gbAgrupaciones.Controls.Add(Me.CantGrupotxt)
        Me.gbAgrupaciones.Controls.Add(Me.lblGrupo)
        Me.gbAgrupaciones.Controls.Add(Me.lblGrupoCant)
        Me.gbAgrupaciones.Location = New System.Drawing.Point(363, 52)
        Me.gbAgrupaciones.Name = "gbAgrupaciones"
        Me.gbAgrupaciones.Size = New System.Drawing.Size(248, 70)
        Me.gbAgrupaciones.TabIndex = 1000000109
        Me.gbAgrupaciones.TabStop = false
        Me.gbAgrupaciones.Text = "Agrupacion cierres de turno"
        '
        'cboGrupo
        '
        Me.cboGrupo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboGrupo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboGrupo.FormattingEnabled = true
        Me.cboGrupo.Location = New System.Drawing.Point(58, 18)
        Me.cboGrupo.Name = "cboGrupo"
        Me.cboGrupo.Size = New System.Drawing.Size(184, 21)
        Me.cboGrupo.TabIndex = 26
        '
        'CantGrupotxt
        '
        Me.CantGrupotxt.EsUnicoCampo = ""
        Me.CantGrupotxt.EsUnicoCampoID = ""
        Me.CantGrupotxt.EsUnicoID = 0
        Me.CantGrupotxt.EsUnicoTabla = ""
        Me.CantGrupotxt.Location = New System.Drawing.Point(58, 43)
        Me.CantGrupotxt.Minimo = 0
        Me.CantGrupotxt.Modificado = false
        Me.CantGrupotxt.Name = "CantGrupotxt"
        Me.CantGrupotxt.Numerico_EsNumerico = true
        Me.CantGrupotxt.Numerico_NumeroDecimales = 2
        Me.CantGrupotxt.Numerico_SeparadorMiles = false
        Me.CantGrupotxt.Obligatorio = true
        Me.CantGrupotxt.ParametroID = 0
        Me.CantGrupotxt.Size = New System.Drawing.Size(87, 20)
        Me.CantGrupotxt.TabIndex = 27
        Me.CantGrupotxt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.CantGrupotxt.ValorMaximo = 0R
        Me.CantGrupotxt.ValorMinimo = 0R
        '
        'lblGrupo
        '
        Me.lblGrupo.AutoSize = true
        Me.lblGrupo.Location = New System.Drawing.Point(14, 22)
        Me.lblGrupo.Name = "lblGrupo"
        Me.lblGrupo.Size = New System.Drawing.Size(42, 13)
        Me.lblGrupo.TabIndex = 1000000099
        Me.lblGrupo.Text = "Grupo :"
        '
        'lblGrupoCant
        '
        Me.lblGrupoCant.AutoSize = true
        Me.lblGrupoCant.Location = New System.Drawing.Point(3, 46)
        Me.lblGrupoCant.Name = "lblGrupoCant"
        Me.lblGrupoCant.Size = New System.Drawing.Size(55, 13)
        Me.lblGrupoCant.TabIndex = 1000000100
        Me.lblGrupoCant.Text = "Cantidad :"
        '
        'Label12
        '
        Me.Label12.AutoSize = true
        Me.Label12.Location = New System.Drawing.Point(197, 74)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(22, 13)
        Me.Label12.TabIndex = 1000000108
        Me.Label12.Text = "Bs."
        '
        'txtTiempoPrep
        '
        Me.txtTiempoPrep.EsUnicoCampo = ""
        Me.txtTiempoPrep.EsUnicoCampoID = ""
        Me.txtTiempoPrep.EsUnicoID = 0
        Me.txtTiempoPrep.EsUnicoTabla = ""
        Me.txtTiempoPrep.Location = New System.Drawing.Point(422, 125)
        Me.txtTiempoPrep.Minimo = 0
        Me.txtTiempoPrep.Modificado = false
        Me.txtTiempoPrep.Name = "txtTiempoPrep"
        Me.txtTiempoPrep.Numerico_EsNumerico = true
        Me.txtTiempoPrep.Numerico_NumeroDecimales = 0
        Me.txtTiempoPrep.Numerico_SeparadorMiles = false
        Me.txtTiempoPrep.Obligatorio = false
        Me.txtTiempoPrep.ParametroID = 0
        Me.txtTiempoPrep.Size = New System.Drawing.Size(85, 20)
        Me.txtTiempoPrep.TabIndex = 1000000114
        Me.txtTiempoPrep.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtTiempoPrep.ValorMaximo = 0R
        Me.txtTiempoPrep.ValorMinimo = 0R
        '
        'ComisionCuadroDeTexto
        '
        Me.ComisionCuadroDeTexto.EsUnicoCampo = ""
        Me.ComisionCuadroDeTexto.EsUnicoCampoID = ""
        Me.ComisionCuadroDeTexto.EsUnicoID = 0
        Me.ComisionCuadroDeTexto.EsUnicoTabla = ""
        Me.ComisionCuadroDeTexto.Location = New System.Drawing.Point(124, 69)
        Me.ComisionCuadroDeTexto.Minimo = 0
        Me.ComisionCuadroDeTexto.Modificado = false
        Me.ComisionCuadroDeTexto.Name = "ComisionCuadroDeTexto"
        Me.ComisionCuadroDeTexto.Numerico_EsNumerico = true
        Me.ComisionCuadroDeTexto.Numerico_NumeroDecimales = 0
        Me.ComisionCuadroDeTexto.Numerico_SeparadorMiles = false
        Me.ComisionCuadroDeTexto.Obligatorio = false
        Me.ComisionCuadroDeTexto.ParametroID = 0
        Me.ComisionCuadroDeTexto.Size = New System.Drawing.Size(71, 20)
        Me.ComisionCuadroDeTexto.TabIndex = 15
        Me.ComisionCuadroDeTexto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ComisionCuadroDeTexto.ValorMaximo = 0R
        Me.ComisionCuadroDeTexto.ValorMinimo = 0R
        '
        'txtCantPaquetes
        '
        Me.txtCantPaquetes.EsUnicoCampo = ""
        Me.txtCantPaquetes.EsUnicoCampoID = ""
        Me.txtCantPaquetes.EsUnicoID = 0
        Me.txtCantPaquetes.EsUnicoTabla = ""
        Me.txtCantPaquetes.Location = New System.Drawing.Point(419, 4)
        Me.txtCantPaquetes.Minimo = 0
        Me.txtCantPaquetes.Modificado = false
        Me.txtCantPaquetes.Name = "txtCantPaquetes"
        Me.txtCantPaquetes.Numerico_EsNumerico = true
        Me.txtCantPaquetes.Numerico_NumeroDecimales = 0
        Me.txtCantPaquetes.Numerico_SeparadorMiles = false
        Me.txtCantPaquetes.Obligatorio = false
        Me.txtCantPaquetes.ParametroID = 0
        Me.txtCantPaquetes.Size = New System.Drawing.Size(85, 20)
        Me.txtCantPaquetes.TabIndex = 23
        Me.txtCantPaquetes.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtCantPaquetes.ValorMaximo = 0R
        Me.txtCantPaquetes.ValorMinimo = 0R
        Me.txtCantPaquetes.Visible = false
        '
        'txtDiasUtiles
        '
        Me.txtDiasUtiles.EsUnicoCampo = ""
        Me.txtDiasUtiles.EsUnicoCampoID = ""
        Me.txtDiasUtiles.EsUnicoID = 0
        Me.txtDiasUtiles.EsUnicoTabla = ""
        Me.txtDiasUtiles.Location = New System.Drawing.Point(419, 26)
        Me.txtDiasUtiles.Minimo = 0
        Me.txtDiasUtiles.Modificado = false
        Me.txtDiasUtiles.Name = "txtDiasUtiles"
        Me.txtDiasUtiles.Numerico_EsNumerico = true
        Me.txtDiasUtiles.Numerico_NumeroDecimales = 0
        Me.txtDiasUtiles.Numerico_SeparadorMiles = false
        Me.txtDiasUtiles.Obligatorio = false
        Me.txtDiasUtiles.ParametroID = 0
        Me.txtDiasUtiles.Size = New System.Drawing.Size(85, 20)
        Me.txtDiasUtiles.TabIndex = 24
        Me.txtDiasUtiles.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtDiasUtiles.ValorMaximo = 0R
        Me.txtDiasUtiles.ValorMinimo = 0R
        Me.txtDiasUtiles.Visible = false
        '
        'Label10
        '
        Me.Label10.AutoSize = true
        Me.Label10.Location = New System.Drawing.Point(70, 72)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(52, 13)
        Me.Label10.TabIndex = 1000000042
        Me.Label10.Text = "Comision:"
        '
        'lblCantPaquetes
        '
        Me.lblCantPaquetes.AutoSize = true
        Me.lblCantPaquetes.Location = New System.Drawing.Point(335, 7)
        Me.lblCantPaquetes.Name = "lblCantPaquetes"
        Me.lblCantPaquetes.Size = New System.Drawing.Size(81, 13)
        Me.lblCantPaquetes.TabIndex = 1000000035
        Me.lblCantPaquetes.Text = "Cant. Sesiones:"
        Me.lblCantPaquetes.Visible = false
        '
        'lblCantDiasUtiles
        '
        Me.lblCantDiasUtiles.AutoSize = true
        Me.lblCantDiasUtiles.Location = New System.Drawing.Point(356, 29)
        Me.lblCantDiasUtiles.Name = "lblCantDiasUtiles"
        Me.lblCantDiasUtiles.Size = New System.Drawing.Size(60, 13)
        Me.lblCantDiasUtiles.TabIndex = 1000000036
        Me.lblCantDiasUtiles.Text = "Dias Utiles:"
        Me.lblCantDiasUtiles.Visible = false
        '
        'FechaModificacionPrecioDateTimePicker
        '
        Me.FechaModificacionPrecioDateTimePicker.Enabled = false
        Me.FechaModificacionPrecioDateTimePicker.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.FechaModificacionPrecioDateTimePicker.Location = New System.Drawing.Point(125, 9)
        Me.FechaModificacionPrecioDateTimePicker.Name = "FechaModificacionPrecioDateTimePicker"
        Me.FechaModificacionPrecioDateTimePicker.Size = New System.Drawing.Size(85, 20)
        Me.FechaModificacionPrecioDateTimePicker.TabIndex = 19
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.lblCostoBruto)
        Me.TabPage2.Controls.Add(Me.lblCosto)
        Me.TabPage2.Controls.Add(Me.txtICEporcent)
        Me.TabPage2.Controls.Add(Me.gbFacturacionElectronica)
        Me.TabPage2.Controls.Add(Me.txtCantidadStock)
        Me.TabPage2.Controls.Add(Me.txtCantMl)
        Me.TabPage2.Controls.Add(Me.txtICEFijo)
        Me.TabPage2.Controls.Add(Me.txtCostoBruto)
        Me.TabPage2.Controls.Add(Me.txtCosto)
        Me.TabPage2.Controls.Add(Label2)
        Me.TabPage2.Controls.Add(Me.lblCEfijo)
        Me.TabPage2.Controls.Add(Me.lblProduccion)
        Me.TabPage2.Controls.Add(Me.GroupBox2)
        Me.TabPage2.Controls.Add(Me.lblICEporcent)
        Me.TabPage2.Controls.Add(Me.cboCatProd)
        Me.TabPage2.Controls.Add(Label3)
        Me.TabPage2.Controls.Add(Me.cboUnidades)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(686, 188)
        Me.TabPage2.TabIndex = 0
        Me.TabPage2.Text = "Stock"
        Me.TabPage2.UseVisualStyleBackColor = true
        '
        'lblCostoBruto
        '
        Me.lblCostoBruto.AutoSize = true
        Me.lblCostoBruto.Location = New System.Drawing.Point(532, 29)
        Me.lblCostoBruto.Name = "lblCostoBruto"
        Me.lblCostoBruto.Size = New System.Drawing.Size(65, 13)
        Me.lblCostoBruto.TabIndex = 1000000127
        Me.lblCostoBruto.Text = "Costo Bruto:"
        '
        'lblCosto
        '
        Me.lblCosto.AutoSize = true
        Me.lblCosto.Location = New System.Drawing.Point(559, 7)
        Me.lblCosto.Name = "lblCosto"
        Me.lblCosto.Size = New System.Drawing.Size(37, 13)
        Me.lblCosto.TabIndex = 1000000126
        Me.lblCosto.Text = "Costo:"
        '
        'txtICEporcent
        '
        Me.txtICEporcent.EsUnicoCampo = ""
        Me.txtICEporcent.EsUnicoCampoID = ""
        Me.txtICEporcent.EsUnicoID = 0
        Me.txtICEporcent.EsUnicoTabla = ""
        Me.txtICEporcent.Location = New System.Drawing.Point(598, 72)
        Me.txtICEporcent.Minimo = 0
        Me.txtICEporcent.Modificado = false
        Me.txtICEporcent.Name = "txtICEporcent"
        Me.txtICEporcent.Numerico_EsNumerico = true
        Me.txtICEporcent.Numerico_NumeroDecimales = 0
        Me.txtICEporcent.Numerico_SeparadorMiles = false
        Me.txtICEporcent.Obligatorio = false
        Me.txtICEporcent.ParametroID = 0
        Me.txtICEporcent.Size = New System.Drawing.Size(85, 20)
        Me.txtICEporcent.TabIndex = 1000000118
        Me.txtICEporcent.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtICEporcent.ValorMaximo = 0R
        Me.txtICEporcent.ValorMinimo = 0R
        Me.txtICEporcent.Visible = false
        '
        'gbFacturacionElectronica
        '
        Me.gbFacturacionElectronica.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left)  _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.gbFacturacionElectronica.Controls.Add(Me.cboActividad)
        Me.gbFacturacionElectronica.Controls.Add(Label13)
        Me.gbFacturacionElectronica.Controls.Add(Me.cboUnidadSIN)
        Me.gbFacturacionElectronica.Controls.Add(Me.CboCodigoSIN)
        Me.gbFacturacionElectronica.Controls.Add(Label17)
        Me.gbFacturacionElectronica.Controls.Add(Label16)
        Me.gbFacturacionElectronica.Location = New System.Drawing.Point(12, 93)
        Me.gbFacturacionElectronica.Name = "gbFacturacionElectronica"
        Me.gbFacturacionElectronica.Size = New System.Drawing.Size(667, 93)
        Me.gbFacturacionElectronica.TabIndex = 1000000125
        Me.gbFacturacionElectronica.TabStop = false
        Me.gbFacturacionElectronica.Text = "Facturacion Electronica"
        '
        'cboActividad
        '
        Me.cboActividad.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left)  _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.cboActividad.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboActividad.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboActividad.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboActividad.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.cboActividad.FormattingEnabled = true
        Me.cboActividad.Location = New System.Drawing.Point(47, 19)
        Me.cboActividad.Name = "cboActividad"
        Me.cboActividad.Size = New System.Drawing.Size(608, 20)
        Me.cboActividad.TabIndex = 1000000126
        '
        'CboCodigoSIN
        '
        Me.CboCodigoSIN.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left)  _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.CboCodigoSIN.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.CboCodigoSIN.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CboCodigoSIN.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboCodigoSIN.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.CboCodigoSIN.FormattingEnabled = true
        Me.CboCodigoSIN.Location = New System.Drawing.Point(47, 42)
        Me.CboCodigoSIN.Name = "CboCodigoSIN"
        Me.CboCodigoSIN.Size = New System.Drawing.Size(608, 20)
        Me.CboCodigoSIN.TabIndex = 1000000124
        '
        'txtCantidadStock
        '
        Me.txtCantidadStock.BackColor = System.Drawing.Color.White
        Me.txtCantidadStock.EsUnicoCampo = ""
        Me.txtCantidadStock.EsUnicoCampoID = ""
        Me.txtCantidadStock.EsUnicoID = 0
        Me.txtCantidadStock.EsUnicoTabla = ""
        Me.txtCantidadStock.Location = New System.Drawing.Point(102, 38)
        Me.txtCantidadStock.Minimo = 0
        Me.txtCantidadStock.Modificado = false
        Me.txtCantidadStock.Name = "txtCantidadStock"
        Me.txtCantidadStock.Numerico_EsNumerico = true
        Me.txtCantidadStock.Numerico_NumeroDecimales = 2
        Me.txtCantidadStock.Numerico_SeparadorMiles = false
        Me.txtCantidadStock.Obligatorio = false
        Me.txtCantidadStock.ParametroID = 0
        Me.txtCantidadStock.ReadOnly = true
        Me.txtCantidadStock.Size = New System.Drawing.Size(85, 20)
        Me.txtCantidadStock.TabIndex = 22
        Me.txtCantidadStock.Text = "0"
        Me.txtCantidadStock.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtCantidadStock.ValorMaximo = 0R
        Me.txtCantidadStock.ValorMinimo = 0R
        '
        'txtCantMl
        '
        Me.txtCantMl.BackColor = System.Drawing.Color.White
        Me.txtCantMl.EsUnicoCampo = ""
        Me.txtCantMl.EsUnicoCampoID = ""
        Me.txtCantMl.EsUnicoID = 0
        Me.txtCantMl.EsUnicoTabla = ""
        Me.txtCantMl.Location = New System.Drawing.Point(102, 12)
        Me.txtCantMl.Minimo = 0
        Me.txtCantMl.Modificado = false
        Me.txtCantMl.Name = "txtCantMl"
        Me.txtCantMl.Numerico_EsNumerico = true
        Me.txtCantMl.Numerico_NumeroDecimales = 2
        Me.txtCantMl.Numerico_SeparadorMiles = false
        Me.txtCantMl.Obligatorio = true
        Me.txtCantMl.ParametroID = 0
        Me.txtCantMl.Size = New System.Drawing.Size(85, 20)
        Me.txtCantMl.TabIndex = 7
        Me.txtCantMl.Text = "0"
        Me.txtCantMl.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtCantMl.ValorMaximo = 0R
        Me.txtCantMl.ValorMinimo = 0R
        '
        'txtICEFijo
        '
        Me.txtICEFijo.EsUnicoCampo = ""
        Me.txtICEFijo.EsUnicoCampoID = ""
        Me.txtICEFijo.EsUnicoID = 0
        Me.txtICEFijo.EsUnicoTabla = ""
        Me.txtICEFijo.Location = New System.Drawing.Point(598, 50)
        Me.txtICEFijo.Minimo = 0
        Me.txtICEFijo.Modificado = false
        Me.txtICEFijo.Name = "txtICEFijo"
        Me.txtICEFijo.Numerico_EsNumerico = true
        Me.txtICEFijo.Numerico_NumeroDecimales = 0
        Me.txtICEFijo.Numerico_SeparadorMiles = false
        Me.txtICEFijo.Obligatorio = false
        Me.txtICEFijo.ParametroID = 0
        Me.txtICEFijo.Size = New System.Drawing.Size(85, 20)
        Me.txtICEFijo.TabIndex = 1000000117
        Me.txtICEFijo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtICEFijo.ValorMaximo = 0R
        Me.txtICEFijo.ValorMinimo = 0R
        Me.txtICEFijo.Visible = false
        '
        'txtCostoBruto
        '
        Me.txtCostoBruto.EsUnicoCampo = ""
        Me.txtCostoBruto.EsUnicoCampoID = ""
        Me.txtCostoBruto.EsUnicoID = 0
        Me.txtCostoBruto.EsUnicoTabla = ""
        Me.txtCostoBruto.Location = New System.Drawing.Point(598, 27)
        Me.txtCostoBruto.Minimo = 0
        Me.txtCostoBruto.Modificado = false
        Me.txtCostoBruto.Name = "txtCostoBruto"
        Me.txtCostoBruto.Numerico_EsNumerico = true
        Me.txtCostoBruto.Numerico_NumeroDecimales = 2
        Me.txtCostoBruto.Numerico_SeparadorMiles = false
        Me.txtCostoBruto.Obligatorio = false
        Me.txtCostoBruto.ParametroID = 0
        Me.txtCostoBruto.Size = New System.Drawing.Size(85, 20)
        Me.txtCostoBruto.TabIndex = 21
        Me.txtCostoBruto.Text = "0"
        Me.txtCostoBruto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtCostoBruto.ValorMaximo = 0R
        Me.txtCostoBruto.ValorMinimo = 0R
        '
        'txtCosto
        '
        Me.txtCosto.Enabled = false
        Me.txtCosto.EsUnicoCampo = ""
        Me.txtCosto.EsUnicoCampoID = ""
        Me.txtCosto.EsUnicoID = 0
        Me.txtCosto.EsUnicoTabla = ""
        Me.txtCosto.Location = New System.Drawing.Point(598, 4)
        Me.txtCosto.Minimo = 0
        Me.txtCosto.Modificado = false
        Me.txtCosto.Name = "txtCosto"
        Me.txtCosto.Numerico_EsNumerico = true
        Me.txtCosto.Numerico_NumeroDecimales = 2
        Me.txtCosto.Numerico_SeparadorMiles = false
        Me.txtCosto.Obligatorio = false
        Me.txtCosto.ParametroID = 0
        Me.txtCosto.Size = New System.Drawing.Size(85, 20)
        Me.txtCosto.TabIndex = 20
        Me.txtCosto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtCosto.ValorMaximo = 0R
        Me.txtCosto.ValorMinimo = 0R
        '
        'lblCEfijo
        '
        Me.lblCEfijo.AutoSize = true
        Me.lblCEfijo.Location = New System.Drawing.Point(553, 54)
        Me.lblCEfijo.Name = "lblCEfijo"
        Me.lblCEfijo.Size = New System.Drawing.Size(43, 13)
        Me.lblCEfijo.TabIndex = 1000000119
        Me.lblCEfijo.Text = "ICE fijo:"
        Me.lblCEfijo.Visible = false
        '
        'lblProduccion
        '
        Me.lblProduccion.AutoSize = true
        Me.lblProduccion.Location = New System.Drawing.Point(16, 72)
        Me.lblProduccion.Name = "lblProduccion"
        Me.lblProduccion.Size = New System.Drawing.Size(86, 13)
        Me.lblProduccion.TabIndex = 1000000033
        Me.lblProduccion.Text = "Cat. Produccion:"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.lblCantidadMax)
        Me.GroupBox2.Controls.Add(Me.CantidadMinimaCuadroDeTexto)
        Me.GroupBox2.Controls.Add(Me.lblCantidadMin)
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Controls.Add(Me.CantidadMaximaCuadroDeTexto)
        Me.GroupBox2.Location = New System.Drawing.Point(333, 12)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(199, 74)
        Me.GroupBox2.TabIndex = 1000000112
        Me.GroupBox2.TabStop = false
        Me.GroupBox2.Text = "Cantidades"
        '
        'Label8
        '
        Me.Label8.AutoSize = true
        Me.Label8.Location = New System.Drawing.Point(11, 23)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(43, 13)
        Me.Label8.TabIndex = 1000000039
        Me.Label8.Text = "Minima:"
        '
        'lblCantidadMax
        '
        Me.lblCantidadMax.AutoSize = true
        Me.lblCantidadMax.Location = New System.Drawing.Point(129, 46)
        Me.lblCantidadMax.Name = "lblCantidadMax"
        Me.lblCantidadMax.Size = New System.Drawing.Size(41, 13)
        Me.lblCantidadMax.TabIndex = 1000000111
        Me.lblCantidadMax.Text = "Unidad"
        '
        'CantidadMinimaCuadroDeTexto
        '
        Me.CantidadMinimaCuadroDeTexto.EsUnicoCampo = ""
        Me.CantidadMinimaCuadroDeTexto.EsUnicoCampoID = ""
        Me.CantidadMinimaCuadroDeTexto.EsUnicoID = 0
        Me.CantidadMinimaCuadroDeTexto.EsUnicoTabla = ""
        Me.CantidadMinimaCuadroDeTexto.Location = New System.Drawing.Point(56, 20)
        Me.CantidadMinimaCuadroDeTexto.Minimo = 0
        Me.CantidadMinimaCuadroDeTexto.Modificado = false
        Me.CantidadMinimaCuadroDeTexto.Name = "CantidadMinimaCuadroDeTexto"
        Me.CantidadMinimaCuadroDeTexto.Numerico_EsNumerico = true
        Me.CantidadMinimaCuadroDeTexto.Numerico_NumeroDecimales = 0
        Me.CantidadMinimaCuadroDeTexto.Numerico_SeparadorMiles = false
        Me.CantidadMinimaCuadroDeTexto.Obligatorio = false
        Me.CantidadMinimaCuadroDeTexto.ParametroID = 0
        Me.CantidadMinimaCuadroDeTexto.Size = New System.Drawing.Size(71, 20)
        Me.CantidadMinimaCuadroDeTexto.TabIndex = 13
        Me.CantidadMinimaCuadroDeTexto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.CantidadMinimaCuadroDeTexto.ValorMaximo = 0R
        Me.CantidadMinimaCuadroDeTexto.ValorMinimo = 0R
        '
        'lblCantidadMin
        '
        Me.lblCantidadMin.AutoSize = true
        Me.lblCantidadMin.Location = New System.Drawing.Point(129, 24)
        Me.lblCantidadMin.Name = "lblCantidadMin"
        Me.lblCantidadMin.Size = New System.Drawing.Size(41, 13)
        Me.lblCantidadMin.TabIndex = 1000000110
        Me.lblCantidadMin.Text = "Unidad"
        '
        'Label11
        '
        Me.Label11.AutoSize = true
        Me.Label11.Location = New System.Drawing.Point(9, 45)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(46, 13)
        Me.Label11.TabIndex = 1000000107
        Me.Label11.Text = "Maxima:"
        '
        'CantidadMaximaCuadroDeTexto
        '
        Me.CantidadMaximaCuadroDeTexto.EsUnicoCampo = ""
        Me.CantidadMaximaCuadroDeTexto.EsUnicoCampoID = ""
        Me.CantidadMaximaCuadroDeTexto.EsUnicoID = 0
        Me.CantidadMaximaCuadroDeTexto.EsUnicoTabla = ""
        Me.CantidadMaximaCuadroDeTexto.Location = New System.Drawing.Point(56, 42)
        Me.CantidadMaximaCuadroDeTexto.Minimo = 0
        Me.CantidadMaximaCuadroDeTexto.Modificado = false
        Me.CantidadMaximaCuadroDeTexto.Name = "CantidadMaximaCuadroDeTexto"
        Me.CantidadMaximaCuadroDeTexto.Numerico_EsNumerico = true
        Me.CantidadMaximaCuadroDeTexto.Numerico_NumeroDecimales = 0
        Me.CantidadMaximaCuadroDeTexto.Numerico_SeparadorMiles = false
        Me.CantidadMaximaCuadroDeTexto.Obligatorio = false
        Me.CantidadMaximaCuadroDeTexto.ParametroID = 0
        Me.CantidadMaximaCuadroDeTexto.Size = New System.Drawing.Size(71, 20)
        Me.CantidadMaximaCuadroDeTexto.TabIndex = 14
        Me.CantidadMaximaCuadroDeTexto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.CantidadMaximaCuadroDeTexto.ValorMaximo = 0R
        Me.CantidadMaximaCuadroDeTexto.ValorMinimo = 0R
        '
        'lblICEporcent
        '
        Me.lblICEporcent.AutoSize = true
        Me.lblICEporcent.Location = New System.Drawing.Point(557, 75)
        Me.lblICEporcent.Name = "lblICEporcent"
        Me.lblICEporcent.Size = New System.Drawing.Size(38, 13)
        Me.lblICEporcent.TabIndex = 1000000120
        Me.lblICEporcent.Text = "ICE %:"
        Me.lblICEporcent.Visible = false
        '
        'cboCatProd
        '
        Me.cboCatProd.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboCatProd.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboCatProd.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCatProd.FormattingEnabled = true
        Me.cboCatProd.Location = New System.Drawing.Point(102, 67)
        Me.cboCatProd.Name = "cboCatProd"
        Me.cboCatProd.Size = New System.Drawing.Size(192, 21)
        Me.cboCatProd.TabIndex = 25
        '
        'cboUnidades
        '
        Me.cboUnidades.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboUnidades.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboUnidades.FormattingEnabled = true
        Me.cboUnidades.Location = New System.Drawing.Point(190, 12)
        Me.cboUnidades.Name = "cboUnidades"
        Me.cboUnidades.Size = New System.Drawing.Size(141, 21)
        Me.cboUnidades.TabIndex = 8
        '
        'TabControl2
        '
        Me.TabControl2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left)  _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.TabControl2.Controls.Add(Me.TabPage2)
        Me.TabControl2.Controls.Add(Me.TabPage3)
        Me.TabControl2.Controls.Add(Me.TabPage4)
        Me.TabControl2.Controls.Add(Me.tabPagePrecioExtra)
        Me.TabControl2.Location = New System.Drawing.Point(7, 229)
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.SelectedIndex = 0
        Me.TabControl2.Size = New System.Drawing.Size(694, 214)
        Me.TabControl2.TabIndex = 1000000117
        '
        'Label15
        '
        Me.Label15.AutoSize = true
        Me.Label15.Location = New System.Drawing.Point(219, 209)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(22, 13)
        Me.Label15.TabIndex = 1000000118
        Me.Label15.Text = "Bs."
        '
        'butDashabilitarTemp
        '
        Me.butDashabilitarTemp.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.butDashabilitarTemp.Location = New System.Drawing.Point(403, 203)
        Me.butDashabilitarTemp.Name = "butDashabilitarTemp"
        Me.butDashabilitarTemp.Size = New System.Drawing.Size(85, 39)
        Me.butDashabilitarTemp.TabIndex = 1000000119
        Me.butDashabilitarTemp.Text = "Deshabilitar Temporalmente"
        Me.butDashabilitarTemp.UseVisualStyleBackColor = true
        '
        'DtsProductos
        '
        Me.DtsProductos.DataSetName = "dtsProductos"
        Me.DtsProductos.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'txtCodigo
        '
        Me.txtCodigo.BackColor = System.Drawing.Color.White
        Me.txtCodigo.EsUnicoCampo = "Codigo"
        Me.txtCodigo.EsUnicoCampoID = "ID"
        Me.txtCodigo.EsUnicoID = 0
        Me.txtCodigo.EsUnicoTabla = "Productos"
        Me.txtCodigo.Location = New System.Drawing.Point(145, 45)
        Me.txtCodigo.MaxLength = 50
        Me.txtCodigo.Minimo = 0
        Me.txtCodigo.Modificado = false
        Me.txtCodigo.Name = "txtCodigo"
        Me.txtCodigo.Numerico_EsNumerico = false
        Me.txtCodigo.Numerico_NumeroDecimales = 0
        Me.txtCodigo.Numerico_SeparadorMiles = false
        Me.txtCodigo.Obligatorio = true
        Me.txtCodigo.ParametroID = 0
        Me.txtCodigo.Size = New System.Drawing.Size(99, 20)
        Me.txtCodigo.TabIndex = 1
        Me.txtCodigo.ValorMaximo = 0R
        Me.txtCodigo.ValorMinimo = 0R
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(244, 44)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(28, 23)
        Me.Button1.TabIndex = 9999999
        Me.Button1.Text = "..."
        Me.Button1.UseVisualStyleBackColor = true
        '
        'Label1
        '
        Me.Label1.AutoSize = true
        Me.Label1.Location = New System.Drawing.Point(300, 449)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(125, 13)
        Me.Label1.TabIndex = 33
        Me.Label1.Text = " (descontará en la venta)"
        '
        'frmEntProductos
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(713, 679)
        Me.Controls.Add(Me.chbTienePreparacion)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.butDashabilitarTemp)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.TabControl2)
        Me.Controls.Add(Me.txtOrden)
        Me.Controls.Add(Label6)
        Me.Controls.Add(Me.chbBorrado)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Label5)
        Me.Controls.Add(Me.cboPresentacion)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.txtNombre)
        Me.Controls.Add(Me.lblDescripcion)
        Me.Controls.Add(Label9)
        Me.Controls.Add(Me.txtCodigo)
        Me.Controls.Add(Me.chbEsCombo)
        Me.Controls.Add(Me.chbHabilitado)
        Me.Controls.Add(Label4)
        Me.Controls.Add(Me.cbotipoProducto)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(PrecioLabel)
        Me.Controls.Add(Me.PrecioCuadroDeTexto)
        Me.Controls.Add(NombreLabel)
        Me.Controls.Add(Me.DescripcionCuadroDeTexto)
        Me.Icon = CType(resources.GetObject("$this.Icon"),System.Drawing.Icon)
        Me.KeyPreview = true
        Me.Name = "frmEntProductos"
        Me.Controls.SetChildIndex(Me.DescripcionCuadroDeTexto, 0)
        Me.Controls.SetChildIndex(NombreLabel, 0)
        Me.Controls.SetChildIndex(Me.PrecioCuadroDeTexto, 0)
        Me.Controls.SetChildIndex(PrecioLabel, 0)
        Me.Controls.SetChildIndex(Me.TabControl1, 0)
        Me.Controls.SetChildIndex(Me.cbotipoProducto, 0)
        Me.Controls.SetChildIndex(Label4, 0)
        Me.Controls.SetChildIndex(Me.chbHabilitado, 0)
        Me.Controls.SetChildIndex(Me.chbEsCombo, 0)
        Me.Controls.SetChildIndex(Me.txtCodigo, 0)
        Me.Controls.SetChildIndex(Label9, 0)
        Me.Controls.SetChildIndex(Me.lblDescripcion, 0)
        Me.Controls.SetChildIndex(Me.txtNombre, 0)
        Me.Controls.SetChildIndex(Me.Button1, 0)
        Me.Controls.SetChildIndex(Me.cboPresentacion, 0)
        Me.Controls.SetChildIndex(Label5, 0)
        Me.Controls.SetChildIndex(Me.PictureBox1, 0)
        Me.Controls.SetChildIndex(Me.chbBorrado, 0)
        Me.Controls.SetChildIndex(Label6, 0)
        Me.Controls.SetChildIndex(Me.txtOrden, 0)
        Me.Controls.SetChildIndex(Me.TabControl2, 0)
        Me.Controls.SetChildIndex(Me.Label15, 0)
        Me.Controls.SetChildIndex(Me.butDashabilitarTemp, 0)
        Me.Controls.SetChildIndex(Me.txtTodoCorrecto, 0)
        Me.Controls.SetChildIndex(Me.Label1, 0)
        Me.Controls.SetChildIndex(Me.chbTienePreparacion, 0)
        Me.TabControl1.ResumeLayout(false)
        Me.TabPage1.ResumeLayout(false)
        Me.TabPage1.PerformLayout
        Me.tsPreparaciones.ResumeLayout(false)
        Me.tsPreparaciones.PerformLayout
        CType(Me.dgvPreparaciones,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.PictureBox1,System.ComponentModel.ISupportInitialize).EndInit
        Me.tabPagePrecioExtra.ResumeLayout(false)
        CType(Me.dgvPrecioExtra,System.ComponentModel.ISupportInitialize).EndInit
        Me.TabPage4.ResumeLayout(false)
        Me.TabPage4.PerformLayout
        Me.gbDelivery.ResumeLayout(false)
        Me.TabPage3.ResumeLayout(false)
        Me.TabPage3.PerformLayout
        Me.GroupBox1.ResumeLayout(false)
        Me.GroupBox1.PerformLayout
        Me.gbAgrupaciones.ResumeLayout(false)
        Me.gbAgrupaciones.PerformLayout
        Me.TabPage2.ResumeLayout(false)
        Me.TabPage2.PerformLayout
        Me.gbFacturacionElectronica.ResumeLayout(false)
        Me.gbFacturacionElectronica.PerformLayout
        Me.GroupBox2.ResumeLayout(false)
        Me.GroupBox2.PerformLayout
        Me.TabControl2.ResumeLayout(false)
        CType(Me.DtsProductos,System.ComponentModel.ISupportInitialize).EndInit
        Me.ResumeLayout(false)
        Me.PerformLayout

End Sub
End Class
