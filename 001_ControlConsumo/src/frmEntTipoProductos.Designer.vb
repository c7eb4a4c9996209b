<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEntTipoProducto
    Inherits ControlConsumo.FrmAHeredarEnt2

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
        Dim DescripcionLabel As System.Windows.Forms.Label
        Dim TipoProductoIDLabel As System.Windows.Forms.Label
        Dim Label1 As System.Windows.Forms.Label
        Dim Label2 As System.Windows.Forms.Label
        Dim Label3 As System.Windows.Forms.Label
        Dim Label4 As System.Windows.Forms.Label
        Dim Label7 As System.Windows.Forms.Label
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEntTipoProducto))
        Me.butImpresora = New System.Windows.Forms.Button()
        Me.DescripcionCuadroDeTexto = New ControlConsumo.CuadroDeTexto()
        Me.cboImpresora = New ControlConsumo.ComboSYBEMEX()
        Me.chbManejador = New System.Windows.Forms.CheckBox()
        Me.txtCodigo = New ControlConsumo.CuadroDeTexto()
        Me.butFamilia = New System.Windows.Forms.Button()
        Me.cboFamilia = New ControlConsumo.ComboSYBEMEX()
        Me.txtOrden = New ControlConsumo.CuadroDeTexto()
        Me.chbHabilitar = New System.Windows.Forms.Button()
        Me.chbDeshabilitar = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.cboAlmacen = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cboTipoUsuario = New ControlConsumo.ComboSYBEMEX()
        Me.lblConfig = New System.Windows.Forms.Label()
        Me.cboConfiguracion = New ControlConsumo.ComboSYBEMEX()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.tsPreparaciones = New System.Windows.Forms.ToolStrip()
        Me.tsbPreparacionesInsertar = New System.Windows.Forms.ToolStripButton()
        Me.tsbPreparacionesModificar = New System.Windows.Forms.ToolStripButton()
        Me.tsbPreparacionesVer = New System.Windows.Forms.ToolStripButton()
        Me.tsbPreparacionesEliminar = New System.Windows.Forms.ToolStripButton()
        Me.dgvPreparaciones = New System.Windows.Forms.DataGridView()
        Me.kitchenDisplayIDCombo = New ControlConsumo.ComboSYBEMEX()
        Me.cboSector = New ControlConsumo.ComboSYBEMEX()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.StockLabel = New System.Windows.Forms.Label()
        DescripcionLabel = New System.Windows.Forms.Label()
        TipoProductoIDLabel = New System.Windows.Forms.Label()
        Label1 = New System.Windows.Forms.Label()
        Label2 = New System.Windows.Forms.Label()
        Label3 = New System.Windows.Forms.Label()
        Label4 = New System.Windows.Forms.Label()
        Label7 = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.tsPreparaciones.SuspendLayout()
        CType(Me.dgvPreparaciones, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DescripcionLabel
        '
        DescripcionLabel.AutoSize = True
        DescripcionLabel.Location = New System.Drawing.Point(31, 139)
        DescripcionLabel.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        DescripcionLabel.Name = "DescripcionLabel"
        DescripcionLabel.Size = New System.Drawing.Size(66, 13)
        DescripcionLabel.TabIndex = 1000000080
        DescripcionLabel.Text = "Descripcion:"
        '
        'TipoProductoIDLabel
        '
        TipoProductoIDLabel.AutoSize = True
        TipoProductoIDLabel.Location = New System.Drawing.Point(41, 165)
        TipoProductoIDLabel.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        TipoProductoIDLabel.Name = "TipoProductoIDLabel"
        TipoProductoIDLabel.Size = New System.Drawing.Size(56, 13)
        TipoProductoIDLabel.TabIndex = 1000000083
        TipoProductoIDLabel.Text = "Impresora:"
        '
        'Label1
        '
        Label1.AutoSize = True
        Label1.Location = New System.Drawing.Point(216, 56)
        Label1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Label1.Name = "Label1"
        Label1.Size = New System.Drawing.Size(43, 13)
        Label1.TabIndex = 1000000086
        Label1.Text = "Codigo:"
        '
        'Label2
        '
        Label2.AutoSize = True
        Label2.Location = New System.Drawing.Point(55, 110)
        Label2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Label2.Name = "Label2"
        Label2.Size = New System.Drawing.Size(42, 13)
        Label2.TabIndex = 1000000089
        Label2.Text = "Familia:"
        '
        'Label3
        '
        Label3.AutoSize = True
        Label3.Location = New System.Drawing.Point(58, 55)
        Label3.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Label3.Name = "Label3"
        Label3.Size = New System.Drawing.Size(39, 13)
        Label3.TabIndex = 1000000091
        Label3.Text = "Orden:"
        '
        'Label4
        '
        Label4.AutoSize = True
        Label4.Location = New System.Drawing.Point(10, 220)
        Label4.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Label4.Name = "Label4"
        Label4.Size = New System.Drawing.Size(87, 13)
        Label4.TabIndex = 1000000097
        Label4.Text = "Almacen Ventas:"
        '
        'Label7
        '
        Label7.AutoSize = True
        Label7.Location = New System.Drawing.Point(15, 192)
        Label7.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Label7.Name = "Label7"
        Label7.Size = New System.Drawing.Size(83, 13)
        Label7.TabIndex = 1000000104
        Label7.Text = "Kitchen Display:"
        '
        'butImpresora
        '
        Me.butImpresora.Image = Global.ControlConsumo.My.Resources.Resources.Insertar
        Me.butImpresora.Location = New System.Drawing.Point(325, 163)
        Me.butImpresora.Margin = New System.Windows.Forms.Padding(2)
        Me.butImpresora.Name = "butImpresora"
        Me.butImpresora.Size = New System.Drawing.Size(28, 21)
        Me.butImpresora.TabIndex = 8
        Me.butImpresora.Text = "  "
        Me.butImpresora.UseVisualStyleBackColor = True
        '
        'DescripcionCuadroDeTexto
        '
        Me.DescripcionCuadroDeTexto.EsUnicoCampo = ""
        Me.DescripcionCuadroDeTexto.EsUnicoCampoID = ""
        Me.DescripcionCuadroDeTexto.EsUnicoID = 0
        Me.DescripcionCuadroDeTexto.EsUnicoTabla = ""
        Me.DescripcionCuadroDeTexto.Location = New System.Drawing.Point(102, 133)
        Me.DescripcionCuadroDeTexto.Margin = New System.Windows.Forms.Padding(2)
        Me.DescripcionCuadroDeTexto.MaxLength = 300
        Me.DescripcionCuadroDeTexto.Minimo = 0
        Me.DescripcionCuadroDeTexto.Modificado = False
        Me.DescripcionCuadroDeTexto.Multiline = True
        Me.DescripcionCuadroDeTexto.Name = "DescripcionCuadroDeTexto"
        Me.DescripcionCuadroDeTexto.Numerico_EsNumerico = False
        Me.DescripcionCuadroDeTexto.Numerico_NumeroDecimales = 0
        Me.DescripcionCuadroDeTexto.Numerico_SeparadorMiles = False
        Me.DescripcionCuadroDeTexto.Obligatorio = False
        Me.DescripcionCuadroDeTexto.ParametroID = 0
        Me.DescripcionCuadroDeTexto.Size = New System.Drawing.Size(221, 24)
        Me.DescripcionCuadroDeTexto.TabIndex = 4
        Me.DescripcionCuadroDeTexto.ValorMaximo = 0R
        Me.DescripcionCuadroDeTexto.ValorMinimo = 0R
        '
        'cboImpresora
        '
        Me.cboImpresora.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboImpresora.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboImpresora.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboImpresora.FormattingEnabled = True
        Me.cboImpresora.Location = New System.Drawing.Point(102, 162)
        Me.cboImpresora.Margin = New System.Windows.Forms.Padding(2)
        Me.cboImpresora.Name = "cboImpresora"
        Me.cboImpresora.Size = New System.Drawing.Size(221, 21)
        Me.cboImpresora.TabIndex = 5
        '
        'chbManejador
        '
        Me.chbManejador.AutoSize = True
        Me.chbManejador.Location = New System.Drawing.Point(103, 84)
        Me.chbManejador.Name = "chbManejador"
        Me.chbManejador.Size = New System.Drawing.Size(15, 14)
        Me.chbManejador.TabIndex = 8
        Me.chbManejador.UseVisualStyleBackColor = True
        '
        'txtCodigo
        '
        Me.txtCodigo.EsUnicoCampo = ""
        Me.txtCodigo.EsUnicoCampoID = ""
        Me.txtCodigo.EsUnicoID = 0
        Me.txtCodigo.EsUnicoTabla = ""
        Me.txtCodigo.Location = New System.Drawing.Point(264, 50)
        Me.txtCodigo.Margin = New System.Windows.Forms.Padding(2)
        Me.txtCodigo.MaxLength = 20
        Me.txtCodigo.Minimo = 0
        Me.txtCodigo.Modificado = False
        Me.txtCodigo.Multiline = True
        Me.txtCodigo.Name = "txtCodigo"
        Me.txtCodigo.Numerico_EsNumerico = False
        Me.txtCodigo.Numerico_NumeroDecimales = 0
        Me.txtCodigo.Numerico_SeparadorMiles = False
        Me.txtCodigo.Obligatorio = False
        Me.txtCodigo.ParametroID = 0
        Me.txtCodigo.Size = New System.Drawing.Size(101, 24)
        Me.txtCodigo.TabIndex = 2
        Me.txtCodigo.ValorMaximo = 0R
        Me.txtCodigo.ValorMinimo = 0R
        '
        'butFamilia
        '
        Me.butFamilia.Image = Global.ControlConsumo.My.Resources.Resources.Insertar
        Me.butFamilia.Location = New System.Drawing.Point(325, 106)
        Me.butFamilia.Margin = New System.Windows.Forms.Padding(2)
        Me.butFamilia.Name = "butFamilia"
        Me.butFamilia.Size = New System.Drawing.Size(28, 21)
        Me.butFamilia.TabIndex = 7
        Me.butFamilia.Text = "  "
        Me.butFamilia.UseVisualStyleBackColor = True
        '
        'cboFamilia
        '
        Me.cboFamilia.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboFamilia.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboFamilia.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFamilia.FormattingEnabled = True
        Me.cboFamilia.Location = New System.Drawing.Point(102, 106)
        Me.cboFamilia.Margin = New System.Windows.Forms.Padding(2)
        Me.cboFamilia.Name = "cboFamilia"
        Me.cboFamilia.Size = New System.Drawing.Size(221, 21)
        Me.cboFamilia.TabIndex = 3
        '
        'txtOrden
        '
        Me.txtOrden.EsUnicoCampo = ""
        Me.txtOrden.EsUnicoCampoID = ""
        Me.txtOrden.EsUnicoID = 0
        Me.txtOrden.EsUnicoTabla = ""
        Me.txtOrden.Location = New System.Drawing.Point(102, 50)
        Me.txtOrden.Margin = New System.Windows.Forms.Padding(2)
        Me.txtOrden.MaxLength = 20
        Me.txtOrden.Minimo = 0
        Me.txtOrden.Modificado = False
        Me.txtOrden.Multiline = True
        Me.txtOrden.Name = "txtOrden"
        Me.txtOrden.Numerico_EsNumerico = True
        Me.txtOrden.Numerico_NumeroDecimales = 0
        Me.txtOrden.Numerico_SeparadorMiles = False
        Me.txtOrden.Obligatorio = False
        Me.txtOrden.ParametroID = 0
        Me.txtOrden.Size = New System.Drawing.Size(101, 24)
        Me.txtOrden.TabIndex = 1
        Me.txtOrden.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtOrden.ValorMaximo = 0R
        Me.txtOrden.ValorMinimo = 0R
        '
        'chbHabilitar
        '
        Me.chbHabilitar.Location = New System.Drawing.Point(20, 48)
        Me.chbHabilitar.Name = "chbHabilitar"
        Me.chbHabilitar.Size = New System.Drawing.Size(66, 27)
        Me.chbHabilitar.TabIndex = 1000000092
        Me.chbHabilitar.Text = "Habilitar"
        Me.chbHabilitar.UseVisualStyleBackColor = True
        '
        'chbDeshabilitar
        '
        Me.chbDeshabilitar.Location = New System.Drawing.Point(91, 48)
        Me.chbDeshabilitar.Name = "chbDeshabilitar"
        Me.chbDeshabilitar.Size = New System.Drawing.Size(66, 27)
        Me.chbDeshabilitar.TabIndex = 1000000093
        Me.chbDeshabilitar.Text = "Desabilitar"
        Me.chbDeshabilitar.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chbHabilitar)
        Me.GroupBox1.Controls.Add(Me.chbDeshabilitar)
        Me.GroupBox1.Location = New System.Drawing.Point(418, 50)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(178, 86)
        Me.GroupBox1.TabIndex = 1000000094
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Habilitar para la venta todos los productos dentro de esta Categoria"
        '
        'PictureBox1
        '
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox1.Location = New System.Drawing.Point(370, 192)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(214, 94)
        Me.PictureBox1.TabIndex = 1000000095
        Me.PictureBox1.TabStop = False
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'cboAlmacen
        '
        Me.cboAlmacen.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAlmacen.FormattingEnabled = True
        Me.cboAlmacen.Location = New System.Drawing.Point(102, 216)
        Me.cboAlmacen.Name = "cboAlmacen"
        Me.cboAlmacen.Size = New System.Drawing.Size(221, 21)
        Me.cboAlmacen.TabIndex = 6
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(12, 250)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(85, 13)
        Me.Label6.TabIndex = 1000000099
        Me.Label6.Text = "Tipo de Usuario:"
        '
        'cboTipoUsuario
        '
        Me.cboTipoUsuario.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboTipoUsuario.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboTipoUsuario.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTipoUsuario.FormattingEnabled = True
        Me.cboTipoUsuario.Location = New System.Drawing.Point(102, 246)
        Me.cboTipoUsuario.Name = "cboTipoUsuario"
        Me.cboTipoUsuario.Size = New System.Drawing.Size(221, 21)
        Me.cboTipoUsuario.TabIndex = 7
        '
        'lblConfig
        '
        Me.lblConfig.AutoSize = True
        Me.lblConfig.Location = New System.Drawing.Point(10, 280)
        Me.lblConfig.Name = "lblConfig"
        Me.lblConfig.Size = New System.Drawing.Size(87, 13)
        Me.lblConfig.TabIndex = 1000000101
        Me.lblConfig.Text = "Facturacion con:"
        Me.lblConfig.Visible = False
        '
        'cboConfiguracion
        '
        Me.cboConfiguracion.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboConfiguracion.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboConfiguracion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboConfiguracion.FormattingEnabled = True
        Me.cboConfiguracion.Location = New System.Drawing.Point(102, 275)
        Me.cboConfiguracion.Name = "cboConfiguracion"
        Me.cboConfiguracion.Size = New System.Drawing.Size(221, 21)
        Me.cboConfiguracion.TabIndex = 1000000100
        Me.cboConfiguracion.Visible = False
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Location = New System.Drawing.Point(3, 326)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(593, 212)
        Me.TabControl1.TabIndex = 1000000102
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.tsPreparaciones)
        Me.TabPage1.Controls.Add(Me.dgvPreparaciones)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(585, 186)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Combos Opcionales (para todos los prods en esta categoria)"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'tsPreparaciones
        '
        Me.tsPreparaciones.Dock = System.Windows.Forms.DockStyle.Right
        Me.tsPreparaciones.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbPreparacionesInsertar, Me.tsbPreparacionesModificar, Me.tsbPreparacionesVer, Me.tsbPreparacionesEliminar})
        Me.tsPreparaciones.Location = New System.Drawing.Point(558, 3)
        Me.tsPreparaciones.Name = "tsPreparaciones"
        Me.tsPreparaciones.Size = New System.Drawing.Size(24, 180)
        Me.tsPreparaciones.TabIndex = 14
        Me.tsPreparaciones.Text = "ToolStrip1"
        '
        'tsbPreparacionesInsertar
        '
        Me.tsbPreparacionesInsertar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbPreparacionesInsertar.Image = Global.ControlConsumo.My.Resources.Resources.Insertar__NET
        Me.tsbPreparacionesInsertar.Name = "tsbPreparacionesInsertar"
        Me.tsbPreparacionesInsertar.RightToLeftAutoMirrorImage = True
        Me.tsbPreparacionesInsertar.Size = New System.Drawing.Size(21, 20)
        Me.tsbPreparacionesInsertar.Text = "Insertar"
        Me.tsbPreparacionesInsertar.ToolTipText = "Nuevo"
        '
        'tsbPreparacionesModificar
        '
        Me.tsbPreparacionesModificar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbPreparacionesModificar.Image = Global.ControlConsumo.My.Resources.Resources.Modificar__NET
        Me.tsbPreparacionesModificar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbPreparacionesModificar.Name = "tsbPreparacionesModificar"
        Me.tsbPreparacionesModificar.Size = New System.Drawing.Size(21, 20)
        Me.tsbPreparacionesModificar.Text = "Modificar"
        Me.tsbPreparacionesModificar.ToolTipText = "Modificar"
        '
        'tsbPreparacionesVer
        '
        Me.tsbPreparacionesVer.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbPreparacionesVer.Image = Global.ControlConsumo.My.Resources.Resources.Ver__NET
        Me.tsbPreparacionesVer.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbPreparacionesVer.Name = "tsbPreparacionesVer"
        Me.tsbPreparacionesVer.Size = New System.Drawing.Size(21, 20)
        Me.tsbPreparacionesVer.Text = "Ver"
        '
        'tsbPreparacionesEliminar
        '
        Me.tsbPreparacionesEliminar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbPreparacionesEliminar.Image = Global.ControlConsumo.My.Resources.Resources.Eliminar__NET
        Me.tsbPreparacionesEliminar.Name = "tsbPreparacionesEliminar"
        Me.tsbPreparacionesEliminar.RightToLeftAutoMirrorImage = True
        Me.tsbPreparacionesEliminar.Size = New System.Drawing.Size(21, 20)
        Me.tsbPreparacionesEliminar.Text = "Eliminar"
        Me.tsbPreparacionesEliminar.ToolTipText = "Eliminar"
        '
        'dgvPreparaciones
        '
        Me.dgvPreparaciones.AllowUserToAddRows = False
        Me.dgvPreparaciones.AllowUserToDeleteRows = False
        Me.dgvPreparaciones.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvPreparaciones.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvPreparaciones.Location = New System.Drawing.Point(0, 5)
        Me.dgvPreparaciones.Name = "dgvPreparaciones"
        Me.dgvPreparaciones.ReadOnly = True
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Info
        Me.dgvPreparaciones.RowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvPreparaciones.RowTemplate.Height = 24
        Me.dgvPreparaciones.Size = New System.Drawing.Size(555, 176)
        Me.dgvPreparaciones.TabIndex = 32
        '
        'kitchenDisplayIDCombo
        '
        Me.kitchenDisplayIDCombo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.kitchenDisplayIDCombo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.kitchenDisplayIDCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.kitchenDisplayIDCombo.FormattingEnabled = True
        Me.kitchenDisplayIDCombo.Location = New System.Drawing.Point(102, 189)
        Me.kitchenDisplayIDCombo.Margin = New System.Windows.Forms.Padding(2)
        Me.kitchenDisplayIDCombo.Name = "kitchenDisplayIDCombo"
        Me.kitchenDisplayIDCombo.Size = New System.Drawing.Size(221, 21)
        Me.kitchenDisplayIDCombo.TabIndex = 1000000103
        '
        'cboSector
        '
        Me.cboSector.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboSector.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboSector.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSector.FormattingEnabled = True
        Me.cboSector.Location = New System.Drawing.Point(102, 302)
        Me.cboSector.Name = "cboSector"
        Me.cboSector.Size = New System.Drawing.Size(221, 21)
        Me.cboSector.TabIndex = 1000000105
        Me.cboSector.Visible = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(55, 305)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(41, 13)
        Me.Label8.TabIndex = 1000000106
        Me.Label8.Text = "Sector:"
        Me.Label8.Visible = False
        '
        'StockLabel
        '
        Me.StockLabel.AutoSize = True
        Me.StockLabel.Location = New System.Drawing.Point(3, 84)
        Me.StockLabel.Name = "StockLabel"
        Me.StockLabel.Size = New System.Drawing.Size(93, 13)
        Me.StockLabel.TabIndex = 1000000107
        Me.StockLabel.Text = "Descuenta Stock:"
        '
        'frmEntTipoProducto
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(596, 539)
        Me.Controls.Add(Me.StockLabel)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.cboSector)
        Me.Controls.Add(Label7)
        Me.Controls.Add(Me.kitchenDisplayIDCombo)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.lblConfig)
        Me.Controls.Add(Me.cboConfiguracion)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.cboTipoUsuario)
        Me.Controls.Add(Label4)
        Me.Controls.Add(Me.cboAlmacen)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Label3)
        Me.Controls.Add(Me.txtOrden)
        Me.Controls.Add(Me.butFamilia)
        Me.Controls.Add(Label2)
        Me.Controls.Add(Me.cboFamilia)
        Me.Controls.Add(Label1)
        Me.Controls.Add(Me.txtCodigo)
        Me.Controls.Add(Me.chbManejador)
        Me.Controls.Add(Me.butImpresora)
        Me.Controls.Add(DescripcionLabel)
        Me.Controls.Add(Me.DescripcionCuadroDeTexto)
        Me.Controls.Add(TipoProductoIDLabel)
        Me.Controls.Add(Me.cboImpresora)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frmEntTipoProducto"
        Me.Text = "frmEntTipoProducto"
        Me.Controls.SetChildIndex(Me.cboImpresora, 0)
        Me.Controls.SetChildIndex(TipoProductoIDLabel, 0)
        Me.Controls.SetChildIndex(Me.DescripcionCuadroDeTexto, 0)
        Me.Controls.SetChildIndex(DescripcionLabel, 0)
        Me.Controls.SetChildIndex(Me.butImpresora, 0)
        Me.Controls.SetChildIndex(Me.chbManejador, 0)
        Me.Controls.SetChildIndex(Me.txtCodigo, 0)
        Me.Controls.SetChildIndex(Label1, 0)
        Me.Controls.SetChildIndex(Me.cboFamilia, 0)
        Me.Controls.SetChildIndex(Label2, 0)
        Me.Controls.SetChildIndex(Me.butFamilia, 0)
        Me.Controls.SetChildIndex(Me.txtOrden, 0)
        Me.Controls.SetChildIndex(Label3, 0)
        Me.Controls.SetChildIndex(Me.GroupBox1, 0)
        Me.Controls.SetChildIndex(Me.PictureBox1, 0)
        Me.Controls.SetChildIndex(Me.cboAlmacen, 0)
        Me.Controls.SetChildIndex(Label4, 0)
        Me.Controls.SetChildIndex(Me.cboTipoUsuario, 0)
        Me.Controls.SetChildIndex(Me.Label6, 0)
        Me.Controls.SetChildIndex(Me.cboConfiguracion, 0)
        Me.Controls.SetChildIndex(Me.lblConfig, 0)
        Me.Controls.SetChildIndex(Me.TabControl1, 0)
        Me.Controls.SetChildIndex(Me.kitchenDisplayIDCombo, 0)
        Me.Controls.SetChildIndex(Label7, 0)
        Me.Controls.SetChildIndex(Me.cboSector, 0)
        Me.Controls.SetChildIndex(Me.Label8, 0)
        Me.Controls.SetChildIndex(Me.StockLabel, 0)
        Me.Controls.SetChildIndex(Me.txtTodoCorrecto, 0)
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.tsPreparaciones.ResumeLayout(False)
        Me.tsPreparaciones.PerformLayout()
        CType(Me.dgvPreparaciones, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents butImpresora As System.Windows.Forms.Button
    Friend WithEvents DescripcionCuadroDeTexto As ControlConsumo.CuadroDeTexto
    Friend WithEvents cboImpresora As ControlConsumo.ComboSYBEMEX
    Friend WithEvents chbManejador As System.Windows.Forms.CheckBox
    Friend WithEvents txtCodigo As ControlConsumo.CuadroDeTexto
    Friend WithEvents butFamilia As System.Windows.Forms.Button
    Friend WithEvents cboFamilia As ControlConsumo.ComboSYBEMEX
    Friend WithEvents txtOrden As ControlConsumo.CuadroDeTexto
    Friend WithEvents chbHabilitar As System.Windows.Forms.Button
    Friend WithEvents chbDeshabilitar As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents cboAlmacen As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cboTipoUsuario As ControlConsumo.ComboSYBEMEX
    Friend WithEvents lblConfig As System.Windows.Forms.Label
    Friend WithEvents cboConfiguracion As ControlConsumo.ComboSYBEMEX
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents tsPreparaciones As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbPreparacionesInsertar As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbPreparacionesModificar As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbPreparacionesVer As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbPreparacionesEliminar As System.Windows.Forms.ToolStripButton
    Friend WithEvents dgvPreparaciones As System.Windows.Forms.DataGridView
    Friend WithEvents kitchenDisplayIDCombo As ControlConsumo.ComboSYBEMEX
    Friend WithEvents cboSector As ControlConsumo.ComboSYBEMEX
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents StockLabel As System.Windows.Forms.Label
End Class
