Partial Class frmOrdenesPedidoIndependiente
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim Label5 As System.Windows.Forms.Label
        Dim Label17 As System.Windows.Forms.Label
        Dim Label16 As System.Windows.Forms.Label
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmOrdenesPedidoIndependiente))
        Me.lblCliente = New System.Windows.Forms.Label()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.butDescuento = New System.Windows.Forms.Button()
        Me.cboCuentas = New System.Windows.Forms.ComboBox()
        Me.dgvPedido = New System.Windows.Forms.DataGridView()
        Me.MiMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.butdelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.butPagoalcontado = New System.Windows.Forms.Button()
        Me.lblMontoPedido = New System.Windows.Forms.Label()
        Me.txtMontoPedido = New System.Windows.Forms.TextBox()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtCambio2 = New System.Windows.Forms.TextBox()
        Me.chb10Porcent = New System.Windows.Forms.CheckBox()
        Me.lblMontoTotal = New System.Windows.Forms.Label()
        Me.butPagoTotal = New System.Windows.Forms.Button()
        Me.txtTotal = New System.Windows.Forms.TextBox()
        Me.dgvTotal = New System.Windows.Forms.DataGridView()
        Me.butCuentaAlcredito = New System.Windows.Forms.Button()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.dgvDetalle = New System.Windows.Forms.DataGridView()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.ButtonAdv1 = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtNotas = New ControlConsumo.CuadroDeTexto()
        Me.butDireccion = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtDireccion = New ControlConsumo.CuadroDeTexto()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.btnMinuto = New System.Windows.Forms.Button()
        Me.btnHora = New System.Windows.Forms.Button()
        Me.txtMin = New ControlConsumo.CuadroDeTexto()
        Me.txtHrs = New ControlConsumo.CuadroDeTexto()
        Me.btnTelefono = New System.Windows.Forms.Button()
        Me.btnNit = New System.Windows.Forms.Button()
        Me.btnNombreFac = New System.Windows.Forms.Button()
        Me.btnNombre = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.txtPedidoTelefono = New ControlConsumo.CuadroDeTexto()
        Me.txtPedidoNIT = New ControlConsumo.CuadroDeTexto()
        Me.txtPedidoNombreFactura = New ControlConsumo.CuadroDeTexto()
        Me.txtPedidoNombre = New ControlConsumo.CuadroDeTexto()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.butEsperandoCantidad = New System.Windows.Forms.Button()
        Me.butEsperandoNombre = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtEsperandoCantidad = New ControlConsumo.CuadroDeTexto()
        Me.txtEsperandoNombre = New ControlConsumo.CuadroDeTexto()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.lblMesa = New System.Windows.Forms.Label()
        Me.txtMesa = New System.Windows.Forms.TextBox()
        Me.butCliente = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.butCuentas = New System.Windows.Forms.Button()
        Me.PtoSerial = New System.IO.Ports.SerialPort(Me.components)
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.timSemaforoVentas = New System.Windows.Forms.Timer(Me.components)
        Me.pbMain = New System.Windows.Forms.PictureBox()
        Me.txtObs = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.gbFacturacionElectronica = New System.Windows.Forms.GroupBox()
        Me.butEdit = New System.Windows.Forms.Button()
        Me.cboActividad = New ControlConsumo.ComboSYBEMEX()
        Me.cboUnidadSIN = New ControlConsumo.ComboSYBEMEX()
        Me.CboCodigoSIN = New ControlConsumo.ComboSYBEMEX()
        Me.CuadroDeTexto1 = New ControlConsumo.CuadroDeTexto()
        Me.cboCliente = New ControlConsumo.ComboSYBEMEX()
        Label5 = New System.Windows.Forms.Label()
        Label17 = New System.Windows.Forms.Label()
        Label16 = New System.Windows.Forms.Label()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.dgvPedido, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MiMenu.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        CType(Me.dgvTotal, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        CType(Me.dgvDetalle, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage4.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.pbMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbFacturacionElectronica.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label5
        '
        Label5.AutoSize = True
        Label5.Location = New System.Drawing.Point(5, 14)
        Label5.Name = "Label5"
        Label5.Size = New System.Drawing.Size(37, 13)
        Label5.TabIndex = 1000000125
        Label5.Text = "Activ.:"
        '
        'Label17
        '
        Label17.AutoSize = True
        Label17.Location = New System.Drawing.Point(4, 62)
        Label17.Name = "Label17"
        Label17.Size = New System.Drawing.Size(44, 13)
        Label17.TabIndex = 1000000123
        Label17.Text = "Unidad:"
        '
        'Label16
        '
        Label16.AutoSize = True
        Label16.Location = New System.Drawing.Point(5, 37)
        Label16.Name = "Label16"
        Label16.Size = New System.Drawing.Size(43, 13)
        Label16.TabIndex = 1000000120
        Label16.Text = "Codigo:"
        '
        'lblCliente
        '
        Me.lblCliente.AutoSize = True
        Me.lblCliente.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCliente.Location = New System.Drawing.Point(7, 11)
        Me.lblCliente.Name = "lblCliente"
        Me.lblCliente.Size = New System.Drawing.Size(58, 20)
        Me.lblCliente.TabIndex = 54
        Me.lblCliente.Text = "Cliente"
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
        Me.TabControl1.Location = New System.Drawing.Point(12, 127)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(831, 591)
        Me.TabControl1.TabIndex = 57
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.TabPage1.Controls.Add(Me.butDescuento)
        Me.TabPage1.Controls.Add(Me.cboCuentas)
        Me.TabPage1.Controls.Add(Me.dgvPedido)
        Me.TabPage1.Controls.Add(Me.butPagoalcontado)
        Me.TabPage1.Controls.Add(Me.lblMontoPedido)
        Me.TabPage1.Controls.Add(Me.txtMontoPedido)
        Me.TabPage1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabPage1.ImageIndex = 0
        Me.TabPage1.Location = New System.Drawing.Point(4, 47)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(823, 540)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Venta"
        '
        'butDescuento
        '
        Me.butDescuento.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butDescuento.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butDescuento.Location = New System.Drawing.Point(749, 486)
        Me.butDescuento.Name = "butDescuento"
        Me.butDescuento.Size = New System.Drawing.Size(68, 48)
        Me.butDescuento.TabIndex = 1000000127
        Me.butDescuento.Text = "Desct."
        Me.butDescuento.UseVisualStyleBackColor = True
        '
        'cboCuentas
        '
        Me.cboCuentas.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cboCuentas.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCuentas.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboCuentas.FormattingEnabled = True
        Me.cboCuentas.Location = New System.Drawing.Point(8, 492)
        Me.cboCuentas.Name = "cboCuentas"
        Me.cboCuentas.Size = New System.Drawing.Size(256, 32)
        Me.cboCuentas.TabIndex = 192
        '
        'dgvPedido
        '
        Me.dgvPedido.AllowUserToAddRows = False
        Me.dgvPedido.AllowUserToResizeColumns = False
        Me.dgvPedido.AllowUserToResizeRows = False
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgvPedido.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle3
        Me.dgvPedido.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvPedido.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvPedido.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.dgvPedido.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvPedido.ContextMenuStrip = Me.MiMenu
        Me.dgvPedido.Location = New System.Drawing.Point(2, 3)
        Me.dgvPedido.MultiSelect = False
        Me.dgvPedido.Name = "dgvPedido"
        Me.dgvPedido.RowHeadersWidth = 20
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgvPedido.RowsDefaultCellStyle = DataGridViewCellStyle4
        Me.dgvPedido.RowTemplate.Height = 50
        Me.dgvPedido.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvPedido.Size = New System.Drawing.Size(818, 480)
        Me.dgvPedido.TabIndex = 4
        '
        'MiMenu
        '
        Me.MiMenu.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.MiMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.butdelete, Me.ToolStripSeparator1})
        Me.MiMenu.Name = "MiMenu"
        Me.MiMenu.ShowImageMargin = False
        Me.MiMenu.Size = New System.Drawing.Size(112, 32)
        '
        'butdelete
        '
        Me.butdelete.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.butdelete.Name = "butdelete"
        Me.butdelete.Size = New System.Drawing.Size(111, 22)
        Me.butdelete.Text = "Eliminar fila"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(108, 6)
        '
        'butPagoalcontado
        '
        Me.butPagoalcontado.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butPagoalcontado.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butPagoalcontado.Location = New System.Drawing.Point(532, 486)
        Me.butPagoalcontado.Name = "butPagoalcontado"
        Me.butPagoalcontado.Size = New System.Drawing.Size(146, 48)
        Me.butPagoalcontado.TabIndex = 6
        Me.butPagoalcontado.Text = "Facturar"
        Me.butPagoalcontado.UseVisualStyleBackColor = True
        '
        'lblMontoPedido
        '
        Me.lblMontoPedido.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblMontoPedido.AutoSize = True
        Me.lblMontoPedido.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMontoPedido.Location = New System.Drawing.Point(322, 501)
        Me.lblMontoPedido.Name = "lblMontoPedido"
        Me.lblMontoPedido.Size = New System.Drawing.Size(44, 16)
        Me.lblMontoPedido.TabIndex = 61
        Me.lblMontoPedido.Text = "Monto"
        '
        'txtMontoPedido
        '
        Me.txtMontoPedido.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMontoPedido.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMontoPedido.Location = New System.Drawing.Point(373, 494)
        Me.txtMontoPedido.Name = "txtMontoPedido"
        Me.txtMontoPedido.ReadOnly = True
        Me.txtMontoPedido.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtMontoPedido.Size = New System.Drawing.Size(153, 31)
        Me.txtMontoPedido.TabIndex = 60
        Me.txtMontoPedido.Text = "0"
        '
        'TabPage2
        '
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
        Me.TabPage2.Location = New System.Drawing.Point(4, 47)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(823, 540)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Cuenta"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(291, 550)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(54, 16)
        Me.Label1.TabIndex = 72
        Me.Label1.Text = "Cambio"
        '
        'txtCambio2
        '
        Me.txtCambio2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCambio2.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCambio2.Location = New System.Drawing.Point(283, 569)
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
        Me.chb10Porcent.Location = New System.Drawing.Point(365, 551)
        Me.chb10Porcent.Name = "chb10Porcent"
        Me.chb10Porcent.Size = New System.Drawing.Size(89, 52)
        Me.chb10Porcent.TabIndex = 68
        Me.chb10Porcent.Text = "Incluir" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "el 10 %"
        Me.chb10Porcent.UseVisualStyleBackColor = True
        '
        'lblMontoTotal
        '
        Me.lblMontoTotal.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblMontoTotal.AutoSize = True
        Me.lblMontoTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMontoTotal.Location = New System.Drawing.Point(169, 552)
        Me.lblMontoTotal.Name = "lblMontoTotal"
        Me.lblMontoTotal.Size = New System.Drawing.Size(78, 16)
        Me.lblMontoTotal.TabIndex = 59
        Me.lblMontoTotal.Text = "Monto Total"
        '
        'butPagoTotal
        '
        Me.butPagoTotal.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butPagoTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butPagoTotal.Location = New System.Drawing.Point(15, 553)
        Me.butPagoTotal.Name = "butPagoTotal"
        Me.butPagoTotal.Size = New System.Drawing.Size(131, 48)
        Me.butPagoTotal.TabIndex = 57
        Me.butPagoTotal.Text = "Pago Total"
        Me.butPagoTotal.UseVisualStyleBackColor = True
        '
        'txtTotal
        '
        Me.txtTotal.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotal.Location = New System.Drawing.Point(160, 571)
        Me.txtTotal.Name = "txtTotal"
        Me.txtTotal.ReadOnly = True
        Me.txtTotal.Size = New System.Drawing.Size(106, 29)
        Me.txtTotal.TabIndex = 58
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
        Me.dgvTotal.Location = New System.Drawing.Point(3, 4)
        Me.dgvTotal.Name = "dgvTotal"
        Me.dgvTotal.ReadOnly = True
        Me.dgvTotal.RowHeadersVisible = False
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgvTotal.RowsDefaultCellStyle = DataGridViewCellStyle5
        Me.dgvTotal.RowTemplate.Height = 40
        Me.dgvTotal.Size = New System.Drawing.Size(814, 536)
        Me.dgvTotal.TabIndex = 3
        '
        'butCuentaAlcredito
        '
        Me.butCuentaAlcredito.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butCuentaAlcredito.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butCuentaAlcredito.Location = New System.Drawing.Point(483, 553)
        Me.butCuentaAlcredito.Name = "butCuentaAlcredito"
        Me.butCuentaAlcredito.Size = New System.Drawing.Size(131, 48)
        Me.butCuentaAlcredito.TabIndex = 70
        Me.butCuentaAlcredito.Text = "Al credito"
        Me.butCuentaAlcredito.UseVisualStyleBackColor = True
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.dgvDetalle)
        Me.TabPage3.ImageIndex = 2
        Me.TabPage3.Location = New System.Drawing.Point(4, 47)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(823, 540)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Detalle"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'dgvDetalle
        '
        Me.dgvDetalle.AllowUserToAddRows = False
        Me.dgvDetalle.AllowUserToDeleteRows = False
        Me.dgvDetalle.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(243, Byte), Integer))
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvDetalle.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me.dgvDetalle.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvDetalle.DefaultCellStyle = DataGridViewCellStyle7
        Me.dgvDetalle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvDetalle.Location = New System.Drawing.Point(3, 3)
        Me.dgvDetalle.Name = "dgvDetalle"
        Me.dgvDetalle.ReadOnly = True
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvDetalle.RowHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvDetalle.RowHeadersVisible = False
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgvDetalle.RowsDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvDetalle.RowTemplate.Height = 40
        Me.dgvDetalle.Size = New System.Drawing.Size(817, 534)
        Me.dgvDetalle.TabIndex = 4
        '
        'TabPage4
        '
        Me.TabPage4.BackColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.TabPage4.Controls.Add(Me.Button1)
        Me.TabPage4.Controls.Add(Me.GroupBox1)
        Me.TabPage4.Controls.Add(Me.GroupBox2)
        Me.TabPage4.Location = New System.Drawing.Point(4, 47)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(823, 540)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Informacion"
        '
        'Button1
        '
        Me.Button1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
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
        Me.GroupBox1.Controls.Add(Me.ButtonAdv1)
        Me.GroupBox1.Controls.Add(Me.Label3)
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
        Me.GroupBox1.Controls.Add(Me.DateTimePicker1)
        Me.GroupBox1.Controls.Add(Me.txtPedidoTelefono)
        Me.GroupBox1.Controls.Add(Me.txtPedidoNIT)
        Me.GroupBox1.Controls.Add(Me.txtPedidoNombreFactura)
        Me.GroupBox1.Controls.Add(Me.txtPedidoNombre)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 13)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(429, 418)
        Me.GroupBox1.TabIndex = 12
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Para Llevar"
        '
        'ButtonAdv1
        '
        Me.ButtonAdv1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonAdv1.BeforeTouchSize = New System.Drawing.Size(47, 26)
        Me.ButtonAdv1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonAdv1.ForeColor = System.Drawing.Color.Black
        Me.ButtonAdv1.Location = New System.Drawing.Point(361, 332)
        Me.ButtonAdv1.Name = "ButtonAdv1"
        Me.ButtonAdv1.Size = New System.Drawing.Size(47, 26)
        Me.ButtonAdv1.TabIndex = 47
        Me.ButtonAdv1.Text = "..."
        Me.ButtonAdv1.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(68, 340)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(48, 18)
        Me.Label3.TabIndex = 46
        Me.Label3.Text = "Notas"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtNotas
        '
        Me.txtNotas.EsUnicoCampo = ""
        Me.txtNotas.EsUnicoCampoID = ""
        Me.txtNotas.EsUnicoID = 0
        Me.txtNotas.EsUnicoTabla = ""
        Me.txtNotas.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNotas.Location = New System.Drawing.Point(121, 311)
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
        Me.txtNotas.TabIndex = 45
        Me.txtNotas.ValorMaximo = 0R
        Me.txtNotas.ValorMinimo = 0R
        '
        'butDireccion
        '
        Me.butDireccion.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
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
        Me.Label4.Location = New System.Drawing.Point(45, 196)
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
        Me.txtDireccion.Location = New System.Drawing.Point(121, 169)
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
        Me.Label7.Location = New System.Drawing.Point(4, 249)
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
        'DateTimePicker1
        '
        Me.DateTimePicker1.CustomFormat = "HH:mm:ss"
        Me.DateTimePicker1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker1.Location = New System.Drawing.Point(122, 254)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.ShowUpDown = True
        Me.DateTimePicker1.Size = New System.Drawing.Size(118, 26)
        Me.DateTimePicker1.TabIndex = 4
        Me.DateTimePicker1.Value = New Date(2013, 7, 26, 10, 27, 0, 0)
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
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "Shopping Basket.png")
        Me.ImageList1.Images.SetKeyName(1, "payment_icon.jpg")
        Me.ImageList1.Images.SetKeyName(2, "Shopping Bag.png")
        '
        'lblMesa
        '
        Me.lblMesa.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblMesa.AutoSize = True
        Me.lblMesa.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMesa.Location = New System.Drawing.Point(385, 7)
        Me.lblMesa.Name = "lblMesa"
        Me.lblMesa.Size = New System.Drawing.Size(48, 20)
        Me.lblMesa.TabIndex = 60
        Me.lblMesa.Text = "Mesa"
        '
        'txtMesa
        '
        Me.txtMesa.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMesa.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMesa.Location = New System.Drawing.Point(436, 4)
        Me.txtMesa.Name = "txtMesa"
        Me.txtMesa.ReadOnly = True
        Me.txtMesa.Size = New System.Drawing.Size(190, 29)
        Me.txtMesa.TabIndex = 59
        '
        'butCliente
        '
        Me.butCliente.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butCliente.Location = New System.Drawing.Point(338, 2)
        Me.butCliente.Name = "butCliente"
        Me.butCliente.Size = New System.Drawing.Size(38, 38)
        Me.butCliente.TabIndex = 61
        Me.butCliente.Text = "..."
        Me.butCliente.UseVisualStyleBackColor = True
        '
        'butCuentas
        '
        Me.butCuentas.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butCuentas.Location = New System.Drawing.Point(408, 129)
        Me.butCuentas.Name = "butCuentas"
        Me.butCuentas.Size = New System.Drawing.Size(54, 38)
        Me.butCuentas.TabIndex = 70
        Me.butCuentas.Text = "Cuentas"
        Me.butCuentas.UseVisualStyleBackColor = True
        '
        'PtoSerial
        '
        Me.PtoSerial.BaudRate = 4800
        '
        'timSemaforoVentas
        '
        Me.timSemaforoVentas.Interval = 60000
        '
        'pbMain
        '
        Me.pbMain.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pbMain.BackgroundImage = My.Resources.Resources.Logo_Transparente
        Me.pbMain.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pbMain.Location = New System.Drawing.Point(641, 2)
        Me.pbMain.Name = "pbMain"
        Me.pbMain.Size = New System.Drawing.Size(202, 90)
        Me.pbMain.TabIndex = 144
        Me.pbMain.TabStop = False
        '
        'txtObs
        '
        Me.txtObs.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtObs.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtObs.Location = New System.Drawing.Point(70, 43)
        Me.txtObs.Multiline = True
        Me.txtObs.Name = "txtObs"
        Me.txtObs.Size = New System.Drawing.Size(556, 49)
        Me.txtObs.TabIndex = 145
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(26, 49)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(38, 20)
        Me.Label2.TabIndex = 146
        Me.Label2.Text = "Obs"
        '
        'gbFacturacionElectronica
        '
        Me.gbFacturacionElectronica.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbFacturacionElectronica.Controls.Add(Me.butEdit)
        Me.gbFacturacionElectronica.Controls.Add(Me.cboActividad)
        Me.gbFacturacionElectronica.Controls.Add(Label5)
        Me.gbFacturacionElectronica.Controls.Add(Me.cboUnidadSIN)
        Me.gbFacturacionElectronica.Controls.Add(Me.CboCodigoSIN)
        Me.gbFacturacionElectronica.Controls.Add(Label17)
        Me.gbFacturacionElectronica.Controls.Add(Label16)
        Me.gbFacturacionElectronica.Location = New System.Drawing.Point(472, 88)
        Me.gbFacturacionElectronica.Name = "gbFacturacionElectronica"
        Me.gbFacturacionElectronica.Size = New System.Drawing.Size(371, 82)
        Me.gbFacturacionElectronica.TabIndex = 1000000126
        Me.gbFacturacionElectronica.TabStop = False
        '
        'butEdit
        '
        Me.butEdit.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butEdit.Image = My.Resources.Resources.Modificar
        Me.butEdit.Location = New System.Drawing.Point(278, 58)
        Me.butEdit.Name = "butEdit"
        Me.butEdit.Size = New System.Drawing.Size(32, 21)
        Me.butEdit.TabIndex = 1000000127
        Me.butEdit.UseVisualStyleBackColor = True
        '
        'cboActividad
        '
        Me.cboActividad.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboActividad.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboActividad.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboActividad.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboActividad.Enabled = False
        Me.cboActividad.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboActividad.FormattingEnabled = True
        Me.cboActividad.Location = New System.Drawing.Point(47, 10)
        Me.cboActividad.Name = "cboActividad"
        Me.cboActividad.Size = New System.Drawing.Size(320, 20)
        Me.cboActividad.TabIndex = 1000000126
        '
        'cboUnidadSIN
        '
        Me.cboUnidadSIN.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboUnidadSIN.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboUnidadSIN.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboUnidadSIN.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUnidadSIN.Enabled = False
        Me.cboUnidadSIN.FormattingEnabled = True
        Me.cboUnidadSIN.Location = New System.Drawing.Point(47, 57)
        Me.cboUnidadSIN.Name = "cboUnidadSIN"
        Me.cboUnidadSIN.Size = New System.Drawing.Size(220, 21)
        Me.cboUnidadSIN.TabIndex = 1000000122
        '
        'CboCodigoSIN
        '
        Me.CboCodigoSIN.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CboCodigoSIN.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.CboCodigoSIN.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CboCodigoSIN.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboCodigoSIN.Enabled = False
        Me.CboCodigoSIN.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CboCodigoSIN.FormattingEnabled = True
        Me.CboCodigoSIN.Location = New System.Drawing.Point(47, 33)
        Me.CboCodigoSIN.Name = "CboCodigoSIN"
        Me.CboCodigoSIN.Size = New System.Drawing.Size(320, 20)
        Me.CboCodigoSIN.TabIndex = 1000000124
        '
        'CuadroDeTexto1
        '
        Me.CuadroDeTexto1.EsUnicoCampo = ""
        Me.CuadroDeTexto1.EsUnicoCampoID = ""
        Me.CuadroDeTexto1.EsUnicoID = 0
        Me.CuadroDeTexto1.EsUnicoTabla = ""
        Me.CuadroDeTexto1.Location = New System.Drawing.Point(436, 4)
        Me.CuadroDeTexto1.Minimo = 0
        Me.CuadroDeTexto1.Modificado = False
        Me.CuadroDeTexto1.Name = "CuadroDeTexto1"
        Me.CuadroDeTexto1.Numerico_EsNumerico = False
        Me.CuadroDeTexto1.Numerico_NumeroDecimales = 0
        Me.CuadroDeTexto1.Numerico_SeparadorMiles = False
        Me.CuadroDeTexto1.Obligatorio = False
        Me.CuadroDeTexto1.ParametroID = 0
        Me.CuadroDeTexto1.Size = New System.Drawing.Size(27, 20)
        Me.CuadroDeTexto1.TabIndex = 142
        Me.CuadroDeTexto1.ValorMaximo = 0R
        Me.CuadroDeTexto1.ValorMinimo = 0R
        Me.CuadroDeTexto1.Visible = False
        '
        'cboCliente
        '
        Me.cboCliente.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboCliente.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboCliente.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboCliente.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCliente.Enabled = False
        Me.cboCliente.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboCliente.FormattingEnabled = True
        Me.cboCliente.Location = New System.Drawing.Point(70, 7)
        Me.cboCliente.Name = "cboCliente"
        Me.cboCliente.Size = New System.Drawing.Size(265, 28)
        Me.cboCliente.TabIndex = 139
        '
        'frmOrdenesPedidoIndependiente
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(848, 722)
        Me.Controls.Add(Me.pbMain)
        Me.Controls.Add(Me.txtObs)
        Me.Controls.Add(Me.gbFacturacionElectronica)
        Me.Controls.Add(Me.butCuentas)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.CuadroDeTexto1)
        Me.Controls.Add(Me.cboCliente)
        Me.Controls.Add(Me.butCliente)
        Me.Controls.Add(Me.lblMesa)
        Me.Controls.Add(Me.txtMesa)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.lblCliente)
        Me.MinimumSize = New System.Drawing.Size(800, 600)
        Me.Name = "frmOrdenesPedidoIndependiente"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Facturación"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.dgvPedido, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MiMenu.ResumeLayout(False)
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
        CType(Me.pbMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbFacturacionElectronica.ResumeLayout(False)
        Me.gbFacturacionElectronica.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
