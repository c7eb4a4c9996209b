<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEntClientes
    Inherits ControlConsumo.FrmAHeredarEnt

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
        Me.components = New System.ComponentModel.Container
        Dim NombreLabel As System.Windows.Forms.Label
        Dim ApellidosLabel As System.Windows.Forms.Label
        Dim SexoLabel As System.Windows.Forms.Label
        Dim lblCodigo As System.Windows.Forms.Label
        Dim lblNpmbreFactura As System.Windows.Forms.Label
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEntClientes))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim BannerTextInfo1 As Syncfusion.Windows.Forms.BannerTextInfo = New Syncfusion.Windows.Forms.BannerTextInfo
        Me.DtsClientes = New ControlConsumoLib.dtsClientes
        Me.NombreCuadroDeTexto = New ControlConsumo.CuadroDeTexto
        Me.ApellidosCuadroDeTexto = New ControlConsumo.CuadroDeTexto
        Me.CelularCuadroDeTexto = New ControlConsumo.CuadroDeTexto
        Me.SexoRadioButton = New System.Windows.Forms.RadioButton
        Me.txtCI = New ControlConsumo.CuadroDeTexto
        Me.cboNacionalidad = New ControlConsumo.ComboSYBEMEX
        Me.RadioButton1 = New System.Windows.Forms.RadioButton
        Me.txtCorreo = New ControlConsumo.CuadroDeTexto
        Me.dtpFechaCumpleanhos = New System.Windows.Forms.DateTimePicker
        Me.lblComentarios = New System.Windows.Forms.Label
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.tbPaquetes = New System.Windows.Forms.TabPage
        Me.tsProcedimientos = New System.Windows.Forms.ToolStrip
        Me.tsbProcedimientosInsertar = New System.Windows.Forms.ToolStripButton
        Me.tsbProcedimientosModificar = New System.Windows.Forms.ToolStripButton
        Me.dgvDetallePaquetes = New System.Windows.Forms.DataGridView
        Me.tabVentas = New System.Windows.Forms.TabPage
        Me.dgvVentas = New System.Windows.Forms.DataGridView
        Me.butPonerHuella = New System.Windows.Forms.Button
        Me.SaldoCuadroDeTexto = New ControlConsumo.CuadroDeTexto
        Me.lblAncticipos = New System.Windows.Forms.Label
        Me.lblDescueto = New System.Windows.Forms.Label
        Me.butAnticipo = New System.Windows.Forms.Button
        Me.lblReferido = New System.Windows.Forms.Label
        Me.ReferidoPorComboSYBEMEX = New ControlConsumo.ComboSYBEMEX
        Me.chbFacturasCredito = New System.Windows.Forms.CheckBox
        Me.chbActivo = New System.Windows.Forms.CheckBox
        Me.DireccionCuadroDeTexto = New ControlConsumo.CuadroDeTexto
        Me.LblProov = New System.Windows.Forms.Label
        Me.CILabel = New System.Windows.Forms.Label
        Me.lblNacionalidad = New System.Windows.Forms.Label
        Me.lblCorreo = New System.Windows.Forms.Label
        Me.lblDireccion = New System.Windows.Forms.Label
        Me.cboDescuento = New ControlConsumo.ComboSYBEMEX
        Me.txtCodigo = New ControlConsumo.CuadroDeTexto
        Me.lblMaxDeuda = New System.Windows.Forms.Label
        Me.MaxDeudaCuadroDeTexto = New ControlConsumo.CuadroDeTexto
        Me.lblCumpleanhos = New System.Windows.Forms.Label
        Me.lblCelular = New System.Windows.Forms.Label
        Me.txtNombreFactura = New ControlConsumo.CuadroDeTexto
        Me.Button1 = New System.Windows.Forms.Button
        Me.BannerTextProvider1 = New Syncfusion.Windows.Forms.BannerTextProvider(Me.components)
        Me.BtnBuscar = New System.Windows.Forms.Button
        Me.butcorreoGmail = New System.Windows.Forms.Button
        Me.butCorreoHotmail = New System.Windows.Forms.Button
        Me.cboTipoDocumento = New ControlConsumo.ComboSYBEMEX
        Me.txtComentarios = New ControlConsumo.CuadroDeTexto
        NombreLabel = New System.Windows.Forms.Label
        ApellidosLabel = New System.Windows.Forms.Label
        SexoLabel = New System.Windows.Forms.Label
        lblCodigo = New System.Windows.Forms.Label
        lblNpmbreFactura = New System.Windows.Forms.Label
        CType(Me.GeneralBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DtsClientes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.tbPaquetes.SuspendLayout()
        Me.tsProcedimientos.SuspendLayout()
        CType(Me.dgvDetallePaquetes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabVentas.SuspendLayout()
        CType(Me.dgvVentas, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GeneralBindingSource
        '
        Me.GeneralBindingSource.DataMember = "Clientes"
        Me.GeneralBindingSource.DataSource = Me.DtsClientes
        '
        'NombreLabel
        '
        NombreLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        NombreLabel.Location = New System.Drawing.Point(2, 68)
        NombreLabel.Name = "NombreLabel"
        NombreLabel.Size = New System.Drawing.Size(139, 18)
        NombreLabel.TabIndex = 1000000002
        NombreLabel.Text = "Nombre:"
        NombreLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ApellidosLabel
        '
        ApellidosLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ApellidosLabel.Location = New System.Drawing.Point(2, 99)
        ApellidosLabel.Name = "ApellidosLabel"
        ApellidosLabel.Size = New System.Drawing.Size(139, 18)
        ApellidosLabel.TabIndex = 1000000004
        ApellidosLabel.Text = "Apellidos:"
        ApellidosLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'SexoLabel
        '
        SexoLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        SexoLabel.Location = New System.Drawing.Point(2, 186)
        SexoLabel.Name = "SexoLabel"
        SexoLabel.Size = New System.Drawing.Size(139, 18)
        SexoLabel.TabIndex = 1000000008
        SexoLabel.Text = "Sexo:"
        SexoLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblCodigo
        '
        lblCodigo.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lblCodigo.Location = New System.Drawing.Point(2, 128)
        lblCodigo.Name = "lblCodigo"
        lblCodigo.Size = New System.Drawing.Size(139, 18)
        lblCodigo.TabIndex = 1000000054
        lblCodigo.Text = "Codigo:"
        lblCodigo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblNpmbreFactura
        '
        lblNpmbreFactura.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lblNpmbreFactura.Location = New System.Drawing.Point(2, 245)
        lblNpmbreFactura.Name = "lblNpmbreFactura"
        lblNpmbreFactura.Size = New System.Drawing.Size(139, 18)
        lblNpmbreFactura.TabIndex = 1000000060
        lblNpmbreFactura.Text = "Nombre Factura:"
        lblNpmbreFactura.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'DtsClientes
        '
        Me.DtsClientes.DataSetName = "dtsClientes"
        Me.DtsClientes.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'NombreCuadroDeTexto
        '
        Me.NombreCuadroDeTexto.BackColor = System.Drawing.Color.White
        Me.NombreCuadroDeTexto.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.GeneralBindingSource, "Nombre", True))
        Me.NombreCuadroDeTexto.EsUnicoCampo = ""
        Me.NombreCuadroDeTexto.EsUnicoCampoID = ""
        Me.NombreCuadroDeTexto.EsUnicoID = 0
        Me.NombreCuadroDeTexto.EsUnicoTabla = ""
        Me.NombreCuadroDeTexto.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NombreCuadroDeTexto.Location = New System.Drawing.Point(142, 65)
        Me.NombreCuadroDeTexto.MaxLength = 200
        Me.NombreCuadroDeTexto.Minimo = 0
        Me.NombreCuadroDeTexto.Modificado = False
        Me.NombreCuadroDeTexto.Name = "NombreCuadroDeTexto"
        Me.NombreCuadroDeTexto.Numerico_EsNumerico = False
        Me.NombreCuadroDeTexto.Numerico_NumeroDecimales = 0
        Me.NombreCuadroDeTexto.Numerico_SeparadorMiles = False
        Me.NombreCuadroDeTexto.Obligatorio = True
        Me.NombreCuadroDeTexto.ParametroID = 0
        Me.NombreCuadroDeTexto.Size = New System.Drawing.Size(288, 26)
        Me.NombreCuadroDeTexto.TabIndex = 1
        Me.NombreCuadroDeTexto.ValorMaximo = 0
        Me.NombreCuadroDeTexto.ValorMinimo = 0
        '
        'ApellidosCuadroDeTexto
        '
        Me.ApellidosCuadroDeTexto.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.GeneralBindingSource, "Apellidos", True))
        Me.ApellidosCuadroDeTexto.EsUnicoCampo = ""
        Me.ApellidosCuadroDeTexto.EsUnicoCampoID = ""
        Me.ApellidosCuadroDeTexto.EsUnicoID = 0
        Me.ApellidosCuadroDeTexto.EsUnicoTabla = ""
        Me.ApellidosCuadroDeTexto.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ApellidosCuadroDeTexto.Location = New System.Drawing.Point(142, 95)
        Me.ApellidosCuadroDeTexto.MaxLength = 200
        Me.ApellidosCuadroDeTexto.Minimo = 0
        Me.ApellidosCuadroDeTexto.Modificado = False
        Me.ApellidosCuadroDeTexto.Name = "ApellidosCuadroDeTexto"
        Me.ApellidosCuadroDeTexto.Numerico_EsNumerico = False
        Me.ApellidosCuadroDeTexto.Numerico_NumeroDecimales = 0
        Me.ApellidosCuadroDeTexto.Numerico_SeparadorMiles = False
        Me.ApellidosCuadroDeTexto.Obligatorio = False
        Me.ApellidosCuadroDeTexto.ParametroID = 0
        Me.ApellidosCuadroDeTexto.Size = New System.Drawing.Size(288, 26)
        Me.ApellidosCuadroDeTexto.TabIndex = 2
        Me.ApellidosCuadroDeTexto.ValorMaximo = 0
        Me.ApellidosCuadroDeTexto.ValorMinimo = 0
        '
        'CelularCuadroDeTexto
        '
        Me.CelularCuadroDeTexto.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.GeneralBindingSource, "Celular", True))
        Me.CelularCuadroDeTexto.EsUnicoCampo = ""
        Me.CelularCuadroDeTexto.EsUnicoCampoID = ""
        Me.CelularCuadroDeTexto.EsUnicoID = 0
        Me.CelularCuadroDeTexto.EsUnicoTabla = ""
        Me.CelularCuadroDeTexto.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CelularCuadroDeTexto.Location = New System.Drawing.Point(142, 154)
        Me.CelularCuadroDeTexto.Minimo = 0
        Me.CelularCuadroDeTexto.Modificado = False
        Me.CelularCuadroDeTexto.Name = "CelularCuadroDeTexto"
        Me.CelularCuadroDeTexto.Numerico_EsNumerico = True
        Me.CelularCuadroDeTexto.Numerico_NumeroDecimales = 0
        Me.CelularCuadroDeTexto.Numerico_SeparadorMiles = False
        Me.CelularCuadroDeTexto.Obligatorio = False
        Me.CelularCuadroDeTexto.ParametroID = 0
        Me.CelularCuadroDeTexto.Size = New System.Drawing.Size(137, 26)
        Me.CelularCuadroDeTexto.TabIndex = 4
        Me.CelularCuadroDeTexto.Text = "0"
        Me.CelularCuadroDeTexto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.CelularCuadroDeTexto.ValorMaximo = 0
        Me.CelularCuadroDeTexto.ValorMinimo = 0
        '
        'SexoRadioButton
        '
        Me.SexoRadioButton.Checked = True
        Me.SexoRadioButton.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.GeneralBindingSource, "Sexo", True))
        Me.SexoRadioButton.Location = New System.Drawing.Point(142, 184)
        Me.SexoRadioButton.Name = "SexoRadioButton"
        Me.SexoRadioButton.Size = New System.Drawing.Size(77, 24)
        Me.SexoRadioButton.TabIndex = 5
        Me.SexoRadioButton.TabStop = True
        Me.SexoRadioButton.Text = "Masculino"
        Me.SexoRadioButton.UseVisualStyleBackColor = True
        '
        'txtCI
        '
        Me.txtCI.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.GeneralBindingSource, "CI", True))
        Me.txtCI.EsUnicoCampo = ""
        Me.txtCI.EsUnicoCampoID = ""
        Me.txtCI.EsUnicoID = 0
        Me.txtCI.EsUnicoTabla = ""
        Me.txtCI.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCI.Location = New System.Drawing.Point(285, 211)
        Me.txtCI.MaxLength = 50
        Me.txtCI.Minimo = 0
        Me.txtCI.Modificado = False
        Me.txtCI.Name = "txtCI"
        Me.txtCI.Numerico_EsNumerico = False
        Me.txtCI.Numerico_NumeroDecimales = 0
        Me.txtCI.Numerico_SeparadorMiles = False
        Me.txtCI.Obligatorio = False
        Me.txtCI.ParametroID = 0
        Me.txtCI.Size = New System.Drawing.Size(146, 26)
        Me.txtCI.TabIndex = 7
        Me.txtCI.ValorMaximo = 0
        Me.txtCI.ValorMinimo = 0
        '
        'cboNacionalidad
        '
        Me.cboNacionalidad.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboNacionalidad.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboNacionalidad.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.GeneralBindingSource, "Nacionalidad", True))
        Me.cboNacionalidad.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboNacionalidad.FormattingEnabled = True
        Me.cboNacionalidad.Location = New System.Drawing.Point(643, 63)
        Me.cboNacionalidad.Name = "cboNacionalidad"
        Me.cboNacionalidad.Size = New System.Drawing.Size(230, 28)
        Me.cboNacionalidad.TabIndex = 9
        '
        'RadioButton1
        '
        Me.RadioButton1.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.GeneralBindingSource, "Sexo", True))
        Me.RadioButton1.Location = New System.Drawing.Point(226, 185)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(90, 24)
        Me.RadioButton1.TabIndex = 6
        Me.RadioButton1.Text = "Femenino"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'txtCorreo
        '
        Me.txtCorreo.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.GeneralBindingSource, "Apellidos", True))
        Me.txtCorreo.EsUnicoCampo = ""
        Me.txtCorreo.EsUnicoCampoID = ""
        Me.txtCorreo.EsUnicoID = 0
        Me.txtCorreo.EsUnicoTabla = ""
        Me.txtCorreo.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCorreo.Location = New System.Drawing.Point(142, 277)
        Me.txtCorreo.MaxLength = 100
        Me.txtCorreo.Minimo = 0
        Me.txtCorreo.Modificado = False
        Me.txtCorreo.Name = "txtCorreo"
        Me.txtCorreo.Numerico_EsNumerico = False
        Me.txtCorreo.Numerico_NumeroDecimales = 0
        Me.txtCorreo.Numerico_SeparadorMiles = False
        Me.txtCorreo.Obligatorio = False
        Me.txtCorreo.ParametroID = 0
        Me.txtCorreo.Size = New System.Drawing.Size(288, 26)
        Me.txtCorreo.TabIndex = 10
        Me.txtCorreo.ValorMaximo = 0
        Me.txtCorreo.ValorMinimo = 0
        '
        'dtpFechaCumpleanhos
        '
        Me.dtpFechaCumpleanhos.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me.dtpFechaCumpleanhos.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpFechaCumpleanhos.Location = New System.Drawing.Point(643, 95)
        Me.dtpFechaCumpleanhos.Name = "dtpFechaCumpleanhos"
        Me.dtpFechaCumpleanhos.Size = New System.Drawing.Size(121, 26)
        Me.dtpFechaCumpleanhos.TabIndex = 11
        '
        'lblComentarios
        '
        Me.lblComentarios.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblComentarios.Location = New System.Drawing.Point(496, 141)
        Me.lblComentarios.Name = "lblComentarios"
        Me.lblComentarios.Size = New System.Drawing.Size(143, 18)
        Me.lblComentarios.TabIndex = 1000000021
        Me.lblComentarios.Text = "Comentarios:"
        Me.lblComentarios.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.tbPaquetes)
        Me.TabControl1.Controls.Add(Me.tabVentas)
        Me.TabControl1.Location = New System.Drawing.Point(0, 368)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(954, 255)
        Me.TabControl1.TabIndex = 1000000027
        Me.TabControl1.Visible = False
        '
        'tbPaquetes
        '
        Me.tbPaquetes.Controls.Add(Me.tsProcedimientos)
        Me.tbPaquetes.Controls.Add(Me.dgvDetallePaquetes)
        Me.tbPaquetes.Location = New System.Drawing.Point(4, 22)
        Me.tbPaquetes.Name = "tbPaquetes"
        Me.tbPaquetes.Padding = New System.Windows.Forms.Padding(3)
        Me.tbPaquetes.Size = New System.Drawing.Size(946, 229)
        Me.tbPaquetes.TabIndex = 0
        Me.tbPaquetes.Text = "Paquetes"
        Me.tbPaquetes.UseVisualStyleBackColor = True
        '
        'tsProcedimientos
        '
        Me.tsProcedimientos.Dock = System.Windows.Forms.DockStyle.Right
        Me.tsProcedimientos.ImageScalingSize = New System.Drawing.Size(30, 30)
        Me.tsProcedimientos.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbProcedimientosInsertar, Me.tsbProcedimientosModificar})
        Me.tsProcedimientos.Location = New System.Drawing.Point(908, 3)
        Me.tsProcedimientos.Name = "tsProcedimientos"
        Me.tsProcedimientos.Size = New System.Drawing.Size(35, 223)
        Me.tsProcedimientos.TabIndex = 14
        Me.tsProcedimientos.Text = "ToolStrip1"
        '
        'tsbProcedimientosInsertar
        '
        Me.tsbProcedimientosInsertar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbProcedimientosInsertar.Image = CType(resources.GetObject("tsbProcedimientosInsertar.Image"), System.Drawing.Image)
        Me.tsbProcedimientosInsertar.Name = "tsbProcedimientosInsertar"
        Me.tsbProcedimientosInsertar.RightToLeftAutoMirrorImage = True
        Me.tsbProcedimientosInsertar.Size = New System.Drawing.Size(32, 34)
        Me.tsbProcedimientosInsertar.Text = "Insertar"
        Me.tsbProcedimientosInsertar.ToolTipText = "Nuevo"
        '
        'tsbProcedimientosModificar
        '
        Me.tsbProcedimientosModificar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbProcedimientosModificar.Image = CType(resources.GetObject("tsbProcedimientosModificar.Image"), System.Drawing.Image)
        Me.tsbProcedimientosModificar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbProcedimientosModificar.Name = "tsbProcedimientosModificar"
        Me.tsbProcedimientosModificar.Size = New System.Drawing.Size(32, 34)
        Me.tsbProcedimientosModificar.Text = "Modificar"
        Me.tsbProcedimientosModificar.ToolTipText = "Modificar"
        '
        'dgvDetallePaquetes
        '
        Me.dgvDetallePaquetes.AllowUserToAddRows = False
        Me.dgvDetallePaquetes.AllowUserToDeleteRows = False
        Me.dgvDetallePaquetes.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvDetallePaquetes.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvDetallePaquetes.Location = New System.Drawing.Point(3, 3)
        Me.dgvDetallePaquetes.Name = "dgvDetallePaquetes"
        Me.dgvDetallePaquetes.ReadOnly = True
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Info
        Me.dgvDetallePaquetes.RowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvDetallePaquetes.RowTemplate.Height = 24
        Me.dgvDetallePaquetes.Size = New System.Drawing.Size(902, 223)
        Me.dgvDetallePaquetes.TabIndex = 19
        '
        'tabVentas
        '
        Me.tabVentas.Controls.Add(Me.dgvVentas)
        Me.tabVentas.Location = New System.Drawing.Point(4, 22)
        Me.tabVentas.Name = "tabVentas"
        Me.tabVentas.Size = New System.Drawing.Size(946, 229)
        Me.tabVentas.TabIndex = 1
        Me.tabVentas.Text = "Ventas"
        Me.tabVentas.UseVisualStyleBackColor = True
        '
        'dgvVentas
        '
        Me.dgvVentas.AllowUserToAddRows = False
        Me.dgvVentas.AllowUserToDeleteRows = False
        Me.dgvVentas.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvVentas.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvVentas.Location = New System.Drawing.Point(0, 0)
        Me.dgvVentas.Name = "dgvVentas"
        Me.dgvVentas.ReadOnly = True
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Info
        Me.dgvVentas.RowsDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvVentas.RowTemplate.Height = 24
        Me.dgvVentas.Size = New System.Drawing.Size(946, 229)
        Me.dgvVentas.TabIndex = 20
        '
        'butPonerHuella
        '
        Me.butPonerHuella.Location = New System.Drawing.Point(729, 323)
        Me.butPonerHuella.Name = "butPonerHuella"
        Me.butPonerHuella.Size = New System.Drawing.Size(116, 56)
        Me.butPonerHuella.TabIndex = 21
        Me.butPonerHuella.Text = "Poner Huella"
        Me.butPonerHuella.UseVisualStyleBackColor = True
        '
        'SaldoCuadroDeTexto
        '
        Me.SaldoCuadroDeTexto.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.GeneralBindingSource, "CI", True))
        Me.SaldoCuadroDeTexto.EsUnicoCampo = ""
        Me.SaldoCuadroDeTexto.EsUnicoCampoID = ""
        Me.SaldoCuadroDeTexto.EsUnicoID = 0
        Me.SaldoCuadroDeTexto.EsUnicoTabla = ""
        Me.SaldoCuadroDeTexto.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SaldoCuadroDeTexto.Location = New System.Drawing.Point(643, 204)
        Me.SaldoCuadroDeTexto.MaxLength = 50
        Me.SaldoCuadroDeTexto.Minimo = 0
        Me.SaldoCuadroDeTexto.Modificado = False
        Me.SaldoCuadroDeTexto.Name = "SaldoCuadroDeTexto"
        Me.SaldoCuadroDeTexto.Numerico_EsNumerico = True
        Me.SaldoCuadroDeTexto.Numerico_NumeroDecimales = 0
        Me.SaldoCuadroDeTexto.Numerico_SeparadorMiles = False
        Me.SaldoCuadroDeTexto.Obligatorio = False
        Me.SaldoCuadroDeTexto.ParametroID = 0
        Me.SaldoCuadroDeTexto.ReadOnly = True
        Me.SaldoCuadroDeTexto.Size = New System.Drawing.Size(121, 26)
        Me.SaldoCuadroDeTexto.TabIndex = 15
        Me.SaldoCuadroDeTexto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.SaldoCuadroDeTexto.ValorMaximo = 0
        Me.SaldoCuadroDeTexto.ValorMinimo = 0
        '
        'lblAncticipos
        '
        Me.lblAncticipos.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAncticipos.Location = New System.Drawing.Point(496, 211)
        Me.lblAncticipos.Name = "lblAncticipos"
        Me.lblAncticipos.Size = New System.Drawing.Size(143, 18)
        Me.lblAncticipos.TabIndex = 1000000034
        Me.lblAncticipos.Text = "Anticipo:"
        Me.lblAncticipos.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblDescueto
        '
        Me.lblDescueto.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDescueto.Location = New System.Drawing.Point(496, 182)
        Me.lblDescueto.Name = "lblDescueto"
        Me.lblDescueto.Size = New System.Drawing.Size(143, 18)
        Me.lblDescueto.TabIndex = 1000000035
        Me.lblDescueto.Text = "Descuento:"
        Me.lblDescueto.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'butAnticipo
        '
        Me.butAnticipo.Image = My.Resources.Resources.Insertar
        Me.butAnticipo.Location = New System.Drawing.Point(766, 204)
        Me.butAnticipo.Margin = New System.Windows.Forms.Padding(2)
        Me.butAnticipo.Name = "butAnticipo"
        Me.butAnticipo.Size = New System.Drawing.Size(28, 26)
        Me.butAnticipo.TabIndex = 16
        Me.butAnticipo.UseVisualStyleBackColor = True
        '
        'lblReferido
        '
        Me.lblReferido.AutoSize = True
        Me.lblReferido.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblReferido.Location = New System.Drawing.Point(543, 271)
        Me.lblReferido.Name = "lblReferido"
        Me.lblReferido.Size = New System.Drawing.Size(96, 18)
        Me.lblReferido.TabIndex = 1000000039
        Me.lblReferido.Text = "Referido Por:"
        Me.lblReferido.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblReferido.Visible = False
        '
        'ReferidoPorComboSYBEMEX
        '
        Me.ReferidoPorComboSYBEMEX.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ReferidoPorComboSYBEMEX.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ReferidoPorComboSYBEMEX.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.GeneralBindingSource, "Nacionalidad", True))
        Me.ReferidoPorComboSYBEMEX.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ReferidoPorComboSYBEMEX.FormattingEnabled = True
        Me.ReferidoPorComboSYBEMEX.Location = New System.Drawing.Point(643, 264)
        Me.ReferidoPorComboSYBEMEX.Name = "ReferidoPorComboSYBEMEX"
        Me.ReferidoPorComboSYBEMEX.Size = New System.Drawing.Size(289, 28)
        Me.ReferidoPorComboSYBEMEX.TabIndex = 18
        Me.ReferidoPorComboSYBEMEX.Visible = False
        '
        'chbFacturasCredito
        '
        Me.chbFacturasCredito.AutoSize = True
        Me.chbFacturasCredito.Location = New System.Drawing.Point(772, 238)
        Me.chbFacturasCredito.Name = "chbFacturasCredito"
        Me.chbFacturasCredito.Size = New System.Drawing.Size(114, 17)
        Me.chbFacturasCredito.TabIndex = 20
        Me.chbFacturasCredito.Text = "Facturas al Credito"
        Me.chbFacturasCredito.UseVisualStyleBackColor = True
        Me.chbFacturasCredito.Visible = False
        '
        'chbActivo
        '
        Me.chbActivo.AutoSize = True
        Me.chbActivo.Checked = True
        Me.chbActivo.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chbActivo.Location = New System.Drawing.Point(150, 42)
        Me.chbActivo.Name = "chbActivo"
        Me.chbActivo.Size = New System.Drawing.Size(56, 17)
        Me.chbActivo.TabIndex = 1000000042
        Me.chbActivo.Text = "Activo"
        Me.chbActivo.UseVisualStyleBackColor = True
        '
        'DireccionCuadroDeTexto
        '
        Me.DireccionCuadroDeTexto.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.GeneralBindingSource, "Comentarios", True))
        Me.DireccionCuadroDeTexto.EsUnicoCampo = ""
        Me.DireccionCuadroDeTexto.EsUnicoCampoID = ""
        Me.DireccionCuadroDeTexto.EsUnicoID = 0
        Me.DireccionCuadroDeTexto.EsUnicoTabla = ""
        Me.DireccionCuadroDeTexto.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DireccionCuadroDeTexto.Location = New System.Drawing.Point(142, 317)
        Me.DireccionCuadroDeTexto.MaxLength = 500
        Me.DireccionCuadroDeTexto.Minimo = 0
        Me.DireccionCuadroDeTexto.Modificado = False
        Me.DireccionCuadroDeTexto.Multiline = True
        Me.DireccionCuadroDeTexto.Name = "DireccionCuadroDeTexto"
        Me.DireccionCuadroDeTexto.Numerico_EsNumerico = False
        Me.DireccionCuadroDeTexto.Numerico_NumeroDecimales = 0
        Me.DireccionCuadroDeTexto.Numerico_SeparadorMiles = False
        Me.DireccionCuadroDeTexto.Obligatorio = False
        Me.DireccionCuadroDeTexto.ParametroID = 0
        Me.DireccionCuadroDeTexto.Size = New System.Drawing.Size(398, 59)
        Me.DireccionCuadroDeTexto.TabIndex = 12
        Me.DireccionCuadroDeTexto.ValorMaximo = 0
        Me.DireccionCuadroDeTexto.ValorMinimo = 0
        '
        'LblProov
        '
        Me.LblProov.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblProov.Location = New System.Drawing.Point(496, 138)
        Me.LblProov.Name = "LblProov"
        Me.LblProov.Size = New System.Drawing.Size(143, 18)
        Me.LblProov.TabIndex = 1000000045
        Me.LblProov.Text = "Num. Proveedor:"
        Me.LblProov.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LblProov.Visible = False
        '
        'CILabel
        '
        Me.CILabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!)
        Me.CILabel.Location = New System.Drawing.Point(2, 213)
        Me.CILabel.Name = "CILabel"
        Me.CILabel.Size = New System.Drawing.Size(139, 18)
        Me.CILabel.TabIndex = 1000000046
        Me.CILabel.Text = "NIT / CI :"
        Me.CILabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblNacionalidad
        '
        Me.lblNacionalidad.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNacionalidad.Location = New System.Drawing.Point(496, 69)
        Me.lblNacionalidad.Name = "lblNacionalidad"
        Me.lblNacionalidad.Size = New System.Drawing.Size(143, 18)
        Me.lblNacionalidad.TabIndex = 1000000049
        Me.lblNacionalidad.Text = "Nacionalidad:"
        Me.lblNacionalidad.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblCorreo
        '
        Me.lblCorreo.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCorreo.Location = New System.Drawing.Point(2, 280)
        Me.lblCorreo.Name = "lblCorreo"
        Me.lblCorreo.Size = New System.Drawing.Size(139, 18)
        Me.lblCorreo.TabIndex = 1000000050
        Me.lblCorreo.Text = "Correo:"
        Me.lblCorreo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblDireccion
        '
        Me.lblDireccion.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDireccion.Location = New System.Drawing.Point(4, 332)
        Me.lblDireccion.Name = "lblDireccion"
        Me.lblDireccion.Size = New System.Drawing.Size(137, 18)
        Me.lblDireccion.TabIndex = 1000000051
        Me.lblDireccion.Text = "Direccion:"
        Me.lblDireccion.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboDescuento
        '
        Me.cboDescuento.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboDescuento.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboDescuento.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.GeneralBindingSource, "Nacionalidad", True))
        Me.cboDescuento.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDescuento.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboDescuento.FormattingEnabled = True
        Me.cboDescuento.Location = New System.Drawing.Point(643, 176)
        Me.cboDescuento.Name = "cboDescuento"
        Me.cboDescuento.Size = New System.Drawing.Size(289, 24)
        Me.cboDescuento.TabIndex = 14
        '
        'txtCodigo
        '
        Me.txtCodigo.BackColor = System.Drawing.Color.White
        Me.txtCodigo.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.GeneralBindingSource, "Nombre", True))
        Me.txtCodigo.EsUnicoCampo = ""
        Me.txtCodigo.EsUnicoCampoID = ""
        Me.txtCodigo.EsUnicoID = 0
        Me.txtCodigo.EsUnicoTabla = ""
        Me.txtCodigo.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodigo.Location = New System.Drawing.Point(142, 125)
        Me.txtCodigo.MaxLength = 200
        Me.txtCodigo.Minimo = 0
        Me.txtCodigo.Modificado = False
        Me.txtCodigo.Name = "txtCodigo"
        Me.txtCodigo.Numerico_EsNumerico = False
        Me.txtCodigo.Numerico_NumeroDecimales = 0
        Me.txtCodigo.Numerico_SeparadorMiles = False
        Me.txtCodigo.Obligatorio = False
        Me.txtCodigo.ParametroID = 0
        Me.txtCodigo.Size = New System.Drawing.Size(137, 26)
        Me.txtCodigo.TabIndex = 3
        Me.txtCodigo.ValorMaximo = 0
        Me.txtCodigo.ValorMinimo = 0
        '
        'lblMaxDeuda
        '
        Me.lblMaxDeuda.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMaxDeuda.Location = New System.Drawing.Point(496, 240)
        Me.lblMaxDeuda.Name = "lblMaxDeuda"
        Me.lblMaxDeuda.Size = New System.Drawing.Size(143, 18)
        Me.lblMaxDeuda.TabIndex = 1000000056
        Me.lblMaxDeuda.Text = "Maxima Deuda:"
        Me.lblMaxDeuda.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'MaxDeudaCuadroDeTexto
        '
        Me.MaxDeudaCuadroDeTexto.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.GeneralBindingSource, "CI", True))
        Me.MaxDeudaCuadroDeTexto.EsUnicoCampo = ""
        Me.MaxDeudaCuadroDeTexto.EsUnicoCampoID = ""
        Me.MaxDeudaCuadroDeTexto.EsUnicoID = 0
        Me.MaxDeudaCuadroDeTexto.EsUnicoTabla = ""
        Me.MaxDeudaCuadroDeTexto.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MaxDeudaCuadroDeTexto.Location = New System.Drawing.Point(643, 234)
        Me.MaxDeudaCuadroDeTexto.MaxLength = 50
        Me.MaxDeudaCuadroDeTexto.Minimo = 0
        Me.MaxDeudaCuadroDeTexto.Modificado = False
        Me.MaxDeudaCuadroDeTexto.Name = "MaxDeudaCuadroDeTexto"
        Me.MaxDeudaCuadroDeTexto.Numerico_EsNumerico = True
        Me.MaxDeudaCuadroDeTexto.Numerico_NumeroDecimales = 0
        Me.MaxDeudaCuadroDeTexto.Numerico_SeparadorMiles = False
        Me.MaxDeudaCuadroDeTexto.Obligatorio = False
        Me.MaxDeudaCuadroDeTexto.ParametroID = 0
        Me.MaxDeudaCuadroDeTexto.Size = New System.Drawing.Size(121, 26)
        Me.MaxDeudaCuadroDeTexto.TabIndex = 17
        Me.MaxDeudaCuadroDeTexto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.MaxDeudaCuadroDeTexto.ValorMaximo = 0
        Me.MaxDeudaCuadroDeTexto.ValorMinimo = 0
        '
        'lblCumpleanhos
        '
        Me.lblCumpleanhos.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCumpleanhos.Location = New System.Drawing.Point(496, 101)
        Me.lblCumpleanhos.Name = "lblCumpleanhos"
        Me.lblCumpleanhos.Size = New System.Drawing.Size(143, 18)
        Me.lblCumpleanhos.TabIndex = 1000000057
        Me.lblCumpleanhos.Text = "Cumpleaños:"
        Me.lblCumpleanhos.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblCelular
        '
        Me.lblCelular.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.25!)
        Me.lblCelular.Location = New System.Drawing.Point(2, 157)
        Me.lblCelular.Name = "lblCelular"
        Me.lblCelular.Size = New System.Drawing.Size(139, 18)
        Me.lblCelular.TabIndex = 1000000058
        Me.lblCelular.Text = "Celular:"
        Me.lblCelular.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtNombreFactura
        '
        Me.txtNombreFactura.BackColor = System.Drawing.Color.White
        BannerTextInfo1.Mode = Syncfusion.Windows.Forms.BannerTextMode.EditMode
        BannerTextInfo1.Text = "Si lo deja en blanco copiara el nombre"
        BannerTextInfo1.Visible = True
        Me.BannerTextProvider1.SetBannerText(Me.txtNombreFactura, BannerTextInfo1)
        Me.txtNombreFactura.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.GeneralBindingSource, "Nombre", True))
        Me.txtNombreFactura.EsUnicoCampo = ""
        Me.txtNombreFactura.EsUnicoCampoID = ""
        Me.txtNombreFactura.EsUnicoID = 0
        Me.txtNombreFactura.EsUnicoTabla = ""
        Me.txtNombreFactura.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNombreFactura.Location = New System.Drawing.Point(142, 242)
        Me.txtNombreFactura.MaxLength = 200
        Me.txtNombreFactura.Minimo = 0
        Me.txtNombreFactura.Modificado = False
        Me.txtNombreFactura.Name = "txtNombreFactura"
        Me.txtNombreFactura.Numerico_EsNumerico = False
        Me.txtNombreFactura.Numerico_NumeroDecimales = 0
        Me.txtNombreFactura.Numerico_SeparadorMiles = False
        Me.txtNombreFactura.Obligatorio = False
        Me.txtNombreFactura.ParametroID = 0
        Me.txtNombreFactura.Size = New System.Drawing.Size(288, 26)
        Me.txtNombreFactura.TabIndex = 8
        Me.txtNombreFactura.ValorMaximo = 0
        Me.txtNombreFactura.ValorMinimo = 0
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(432, 242)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(54, 23)
        Me.Button1.TabIndex = 1000000061
        Me.Button1.Text = "&Copiar"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'BtnBuscar
        '
        Me.BtnBuscar.BackgroundImage = My.Resources.Resources.search_icon
        Me.BtnBuscar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BtnBuscar.Location = New System.Drawing.Point(432, 211)
        Me.BtnBuscar.Name = "BtnBuscar"
        Me.BtnBuscar.Size = New System.Drawing.Size(27, 26)
        Me.BtnBuscar.TabIndex = 1000000062
        Me.BtnBuscar.UseVisualStyleBackColor = True
        '
        'butcorreoGmail
        '
        Me.butcorreoGmail.Location = New System.Drawing.Point(432, 267)
        Me.butcorreoGmail.Name = "butcorreoGmail"
        Me.butcorreoGmail.Size = New System.Drawing.Size(88, 23)
        Me.butcorreoGmail.TabIndex = 1000000063
        Me.butcorreoGmail.Text = "@gmail.com"
        Me.butcorreoGmail.UseVisualStyleBackColor = True
        Me.butcorreoGmail.Visible = False
        '
        'butCorreoHotmail
        '
        Me.butCorreoHotmail.Location = New System.Drawing.Point(432, 291)
        Me.butCorreoHotmail.Name = "butCorreoHotmail"
        Me.butCorreoHotmail.Size = New System.Drawing.Size(88, 23)
        Me.butCorreoHotmail.TabIndex = 1000000064
        Me.butCorreoHotmail.Text = "@hotmail.com"
        Me.butCorreoHotmail.UseVisualStyleBackColor = True
        Me.butCorreoHotmail.Visible = False
        '
        'cboTipoDocumento
        '
        Me.cboTipoDocumento.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboTipoDocumento.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboTipoDocumento.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.GeneralBindingSource, "Nacionalidad", True))
        Me.cboTipoDocumento.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTipoDocumento.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboTipoDocumento.FormattingEnabled = True
        Me.cboTipoDocumento.Items.AddRange(New Object() {"CI", "Extranjero", "Pasaporte", "Otro", "NIT"})
        Me.cboTipoDocumento.Location = New System.Drawing.Point(142, 212)
        Me.cboTipoDocumento.Name = "cboTipoDocumento"
        Me.cboTipoDocumento.Size = New System.Drawing.Size(137, 24)
        Me.cboTipoDocumento.TabIndex = 1000000065
        '
        'txtComentarios
        '
        Me.txtComentarios.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.GeneralBindingSource, "Comentarios", True))
        Me.txtComentarios.EsUnicoCampo = ""
        Me.txtComentarios.EsUnicoCampoID = ""
        Me.txtComentarios.EsUnicoID = 0
        Me.txtComentarios.EsUnicoTabla = ""
        Me.txtComentarios.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtComentarios.Location = New System.Drawing.Point(643, 125)
        Me.txtComentarios.MaxLength = 200
        Me.txtComentarios.Minimo = 0
        Me.txtComentarios.Modificado = False
        Me.txtComentarios.Multiline = True
        Me.txtComentarios.Name = "txtComentarios"
        Me.txtComentarios.Numerico_EsNumerico = False
        Me.txtComentarios.Numerico_NumeroDecimales = 0
        Me.txtComentarios.Numerico_SeparadorMiles = False
        Me.txtComentarios.Obligatorio = False
        Me.txtComentarios.ParametroID = 0
        Me.txtComentarios.Size = New System.Drawing.Size(309, 47)
        Me.txtComentarios.TabIndex = 13
        Me.txtComentarios.ValorMaximo = 0
        Me.txtComentarios.ValorMinimo = 0
        '
        'frmEntClientes
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(954, 620)
        Me.Controls.Add(Me.cboTipoDocumento)
        Me.Controls.Add(Me.butCorreoHotmail)
        Me.Controls.Add(Me.butcorreoGmail)
        Me.Controls.Add(Me.BtnBuscar)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(lblNpmbreFactura)
        Me.Controls.Add(Me.txtNombreFactura)
        Me.Controls.Add(Me.lblCelular)
        Me.Controls.Add(Me.lblCumpleanhos)
        Me.Controls.Add(Me.lblMaxDeuda)
        Me.Controls.Add(Me.MaxDeudaCuadroDeTexto)
        Me.Controls.Add(lblCodigo)
        Me.Controls.Add(Me.txtCodigo)
        Me.Controls.Add(Me.cboDescuento)
        Me.Controls.Add(Me.lblDireccion)
        Me.Controls.Add(Me.lblCorreo)
        Me.Controls.Add(Me.lblNacionalidad)
        Me.Controls.Add(Me.CILabel)
        Me.Controls.Add(Me.DireccionCuadroDeTexto)
        Me.Controls.Add(Me.chbActivo)
        Me.Controls.Add(Me.chbFacturasCredito)
        Me.Controls.Add(Me.ReferidoPorComboSYBEMEX)
        Me.Controls.Add(Me.butAnticipo)
        Me.Controls.Add(Me.lblDescueto)
        Me.Controls.Add(Me.lblAncticipos)
        Me.Controls.Add(Me.SaldoCuadroDeTexto)
        Me.Controls.Add(Me.butPonerHuella)
        Me.Controls.Add(Me.lblComentarios)
        Me.Controls.Add(Me.dtpFechaCumpleanhos)
        Me.Controls.Add(Me.txtCorreo)
        Me.Controls.Add(Me.RadioButton1)
        Me.Controls.Add(NombreLabel)
        Me.Controls.Add(Me.NombreCuadroDeTexto)
        Me.Controls.Add(ApellidosLabel)
        Me.Controls.Add(Me.ApellidosCuadroDeTexto)
        Me.Controls.Add(Me.CelularCuadroDeTexto)
        Me.Controls.Add(SexoLabel)
        Me.Controls.Add(Me.SexoRadioButton)
        Me.Controls.Add(Me.txtCI)
        Me.Controls.Add(Me.cboNacionalidad)
        Me.Controls.Add(Me.txtComentarios)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.LblProov)
        Me.Controls.Add(Me.lblReferido)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frmEntClientes"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Cliente"
        Me.Controls.SetChildIndex(Me.lblReferido, 0)
        Me.Controls.SetChildIndex(Me.LblProov, 0)
        Me.Controls.SetChildIndex(Me.TabControl1, 0)
        Me.Controls.SetChildIndex(Me.txtComentarios, 0)
        Me.Controls.SetChildIndex(Me.cboNacionalidad, 0)
        Me.Controls.SetChildIndex(Me.txtCI, 0)
        Me.Controls.SetChildIndex(Me.SexoRadioButton, 0)
        Me.Controls.SetChildIndex(SexoLabel, 0)
        Me.Controls.SetChildIndex(Me.CelularCuadroDeTexto, 0)
        Me.Controls.SetChildIndex(Me.ApellidosCuadroDeTexto, 0)
        Me.Controls.SetChildIndex(ApellidosLabel, 0)
        Me.Controls.SetChildIndex(Me.NombreCuadroDeTexto, 0)
        Me.Controls.SetChildIndex(NombreLabel, 0)
        Me.Controls.SetChildIndex(Me.RadioButton1, 0)
        Me.Controls.SetChildIndex(Me.txtCorreo, 0)
        Me.Controls.SetChildIndex(Me.dtpFechaCumpleanhos, 0)
        Me.Controls.SetChildIndex(Me.lblComentarios, 0)
        Me.Controls.SetChildIndex(Me.butPonerHuella, 0)
        Me.Controls.SetChildIndex(Me.SaldoCuadroDeTexto, 0)
        Me.Controls.SetChildIndex(Me.lblAncticipos, 0)
        Me.Controls.SetChildIndex(Me.lblDescueto, 0)
        Me.Controls.SetChildIndex(Me.butAnticipo, 0)
        Me.Controls.SetChildIndex(Me.ReferidoPorComboSYBEMEX, 0)
        Me.Controls.SetChildIndex(Me.chbFacturasCredito, 0)
        Me.Controls.SetChildIndex(Me.chbActivo, 0)
        Me.Controls.SetChildIndex(Me.DireccionCuadroDeTexto, 0)
        Me.Controls.SetChildIndex(Me.CILabel, 0)
        Me.Controls.SetChildIndex(Me.lblNacionalidad, 0)
        Me.Controls.SetChildIndex(Me.lblCorreo, 0)
        Me.Controls.SetChildIndex(Me.lblDireccion, 0)
        Me.Controls.SetChildIndex(Me.cboDescuento, 0)
        Me.Controls.SetChildIndex(Me.txtCodigo, 0)
        Me.Controls.SetChildIndex(lblCodigo, 0)
        Me.Controls.SetChildIndex(Me.MaxDeudaCuadroDeTexto, 0)
        Me.Controls.SetChildIndex(Me.lblMaxDeuda, 0)
        Me.Controls.SetChildIndex(Me.lblCumpleanhos, 0)
        Me.Controls.SetChildIndex(Me.lblCelular, 0)
        Me.Controls.SetChildIndex(Me.txtNombreFactura, 0)
        Me.Controls.SetChildIndex(lblNpmbreFactura, 0)
        Me.Controls.SetChildIndex(Me.Button1, 0)
        Me.Controls.SetChildIndex(Me.BtnBuscar, 0)
        Me.Controls.SetChildIndex(Me.butcorreoGmail, 0)
        Me.Controls.SetChildIndex(Me.butCorreoHotmail, 0)
        Me.Controls.SetChildIndex(Me.cboTipoDocumento, 0)
        Me.Controls.SetChildIndex(Me.txtTodoCorrecto, 0)
        CType(Me.GeneralBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DtsClientes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.tbPaquetes.ResumeLayout(False)
        Me.tbPaquetes.PerformLayout()
        Me.tsProcedimientos.ResumeLayout(False)
        Me.tsProcedimientos.PerformLayout()
        CType(Me.dgvDetallePaquetes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabVentas.ResumeLayout(False)
        CType(Me.dgvVentas, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents DtsClientes As ControlConsumoLib.dtsClientes
    Friend WithEvents NombreCuadroDeTexto As ControlConsumo.CuadroDeTexto
    Friend WithEvents ApellidosCuadroDeTexto As ControlConsumo.CuadroDeTexto
    Friend WithEvents CelularCuadroDeTexto As ControlConsumo.CuadroDeTexto
    Friend WithEvents SexoRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents txtCI As ControlConsumo.CuadroDeTexto
    Friend WithEvents cboNacionalidad As ControlConsumo.ComboSYBEMEX
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents txtCorreo As ControlConsumo.CuadroDeTexto
    Friend WithEvents dtpFechaCumpleanhos As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblComentarios As System.Windows.Forms.Label
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents tbPaquetes As System.Windows.Forms.TabPage
    Friend WithEvents tsProcedimientos As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbProcedimientosInsertar As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbProcedimientosModificar As System.Windows.Forms.ToolStripButton
    Friend WithEvents dgvDetallePaquetes As System.Windows.Forms.DataGridView
    Friend WithEvents butPonerHuella As System.Windows.Forms.Button
    Friend WithEvents SaldoCuadroDeTexto As ControlConsumo.CuadroDeTexto
    Friend WithEvents lblAncticipos As System.Windows.Forms.Label
    Friend WithEvents lblDescueto As System.Windows.Forms.Label
    Friend WithEvents butAnticipo As System.Windows.Forms.Button
    Friend WithEvents lblReferido As System.Windows.Forms.Label
    Friend WithEvents ReferidoPorComboSYBEMEX As ControlConsumo.ComboSYBEMEX
    Friend WithEvents chbFacturasCredito As System.Windows.Forms.CheckBox
    Friend WithEvents chbActivo As System.Windows.Forms.CheckBox
    Friend WithEvents DireccionCuadroDeTexto As ControlConsumo.CuadroDeTexto
    Friend WithEvents LblProov As System.Windows.Forms.Label
    Friend WithEvents CILabel As System.Windows.Forms.Label
    Friend WithEvents lblNacionalidad As System.Windows.Forms.Label
    Friend WithEvents lblCorreo As System.Windows.Forms.Label
    Friend WithEvents lblDireccion As System.Windows.Forms.Label
    Friend WithEvents cboDescuento As ControlConsumo.ComboSYBEMEX
    Friend WithEvents txtCodigo As ControlConsumo.CuadroDeTexto
    Friend WithEvents lblMaxDeuda As System.Windows.Forms.Label
    Friend WithEvents MaxDeudaCuadroDeTexto As ControlConsumo.CuadroDeTexto
    Friend WithEvents lblCumpleanhos As System.Windows.Forms.Label
    Friend WithEvents lblCelular As System.Windows.Forms.Label
    Friend WithEvents txtNombreFactura As ControlConsumo.CuadroDeTexto
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents BannerTextProvider1 As Syncfusion.Windows.Forms.BannerTextProvider
    Friend WithEvents BtnBuscar As System.Windows.Forms.Button
    Friend WithEvents butcorreoGmail As System.Windows.Forms.Button
    Friend WithEvents butCorreoHotmail As System.Windows.Forms.Button
    Friend WithEvents cboTipoDocumento As ComboSYBEMEX
    Friend WithEvents tabVentas As System.Windows.Forms.TabPage
    Friend WithEvents dgvVentas As System.Windows.Forms.DataGridView
    Friend WithEvents txtComentarios As ControlConsumo.CuadroDeTexto
End Class
