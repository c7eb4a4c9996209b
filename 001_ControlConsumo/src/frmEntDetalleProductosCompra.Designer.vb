<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEntDetalleProductosCompra
    Inherits ControlConsumo.FrmAHeredarEnt2

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim PosibleFechaEntregaLabel As System.Windows.Forms.Label
        Dim FechaEntregaLabel As System.Windows.Forms.Label
        Dim CantidadLabel As System.Windows.Forms.Label
        Dim CostoUnitarioLabel As System.Windows.Forms.Label
        Dim ProductoIDLabel As System.Windows.Forms.Label
        Dim Label8 As System.Windows.Forms.Label
        Dim Label4 As System.Windows.Forms.Label
        Dim Label6 As System.Windows.Forms.Label
        Dim Label7 As System.Windows.Forms.Label
        Dim Label5 As System.Windows.Forms.Label
        Dim Label1 As System.Windows.Forms.Label
        Dim Label2 As System.Windows.Forms.Label
        Dim Label3 As System.Windows.Forms.Label
        Dim Label9 As System.Windows.Forms.Label
        Dim Label11 As System.Windows.Forms.Label
        Dim Label14 As System.Windows.Forms.Label
        Dim Label17 As System.Windows.Forms.Label
        Dim Label19 As System.Windows.Forms.Label
        Dim Label20 As System.Windows.Forms.Label
        Dim Label21 As System.Windows.Forms.Label
        Dim Label22 As System.Windows.Forms.Label
        Dim Label23 As System.Windows.Forms.Label
        Dim Label24 As System.Windows.Forms.Label
        Dim Label25 As System.Windows.Forms.Label
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEntDetalleProductosCompra))
        Me.PosibleFechaEntregaDateTimePicker = New System.Windows.Forms.DateTimePicker()
        Me.FechaEntregaDateTimePicker = New System.Windows.Forms.DateTimePicker()
        Me.CantidadCuadroDeTexto = New ControlConsumo.CuadroDeTexto()
        Me.cboProductoID = New ControlConsumo.ComboSYBEMEX()
        Me.butProductos = New System.Windows.Forms.Button()
        Me.cboTipoProducto = New ControlConsumo.ComboSYBEMEX()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtCostoBruto = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtPrecioActual = New ControlConsumo.CuadroDeTexto()
        Me.txtcosto = New System.Windows.Forms.TextBox()
        Me.txtProdPrecioUnit = New System.Windows.Forms.TextBox()
        Me.txtProdStock = New System.Windows.Forms.TextBox()
        Me.txtProdDescripcion = New System.Windows.Forms.TextBox()
        Me.lbBs = New System.Windows.Forms.Label()
        Me.txtNuevocosto = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtCostoUnitario = New ControlConsumo.CuadroDeTexto()
        Me.butBuscar = New System.Windows.Forms.Button()
        Me.txtCostoTotal = New ControlConsumo.CuadroDeTexto()
        Me.lblPresentacion = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.TxtCostoNeto = New ControlConsumo.CuadroDeTexto()
        Me.cboPorcentaje = New ControlConsumo.ComboSYBEMEX()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.TxtCostoSF = New ControlConsumo.CuadroDeTexto()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.LblDescuento = New System.Windows.Forms.Label()
        Me.txtPrecioOriginal = New ControlConsumo.CuadroDeTexto()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtNuevoCostoBruto = New System.Windows.Forms.TextBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        PosibleFechaEntregaLabel = New System.Windows.Forms.Label()
        FechaEntregaLabel = New System.Windows.Forms.Label()
        CantidadLabel = New System.Windows.Forms.Label()
        CostoUnitarioLabel = New System.Windows.Forms.Label()
        ProductoIDLabel = New System.Windows.Forms.Label()
        Label8 = New System.Windows.Forms.Label()
        Label4 = New System.Windows.Forms.Label()
        Label6 = New System.Windows.Forms.Label()
        Label7 = New System.Windows.Forms.Label()
        Label5 = New System.Windows.Forms.Label()
        Label1 = New System.Windows.Forms.Label()
        Label2 = New System.Windows.Forms.Label()
        Label3 = New System.Windows.Forms.Label()
        Label9 = New System.Windows.Forms.Label()
        Label11 = New System.Windows.Forms.Label()
        Label14 = New System.Windows.Forms.Label()
        Label17 = New System.Windows.Forms.Label()
        Label19 = New System.Windows.Forms.Label()
        Label20 = New System.Windows.Forms.Label()
        Label21 = New System.Windows.Forms.Label()
        Label22 = New System.Windows.Forms.Label()
        Label23 = New System.Windows.Forms.Label()
        Label24 = New System.Windows.Forms.Label()
        Label25 = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtTodoCorrecto
        '
        Me.txtTodoCorrecto.Margin = New System.Windows.Forms.Padding(4)
        '
        'PosibleFechaEntregaLabel
        '
        PosibleFechaEntregaLabel.AutoSize = True
        PosibleFechaEntregaLabel.Location = New System.Drawing.Point(656, 334)
        PosibleFechaEntregaLabel.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        PosibleFechaEntregaLabel.Name = "PosibleFechaEntregaLabel"
        PosibleFechaEntregaLabel.Size = New System.Drawing.Size(132, 13)
        PosibleFechaEntregaLabel.TabIndex = 1000000002
        PosibleFechaEntregaLabel.Text = "Posible Fecha Recepcion:"
        PosibleFechaEntregaLabel.Visible = False
        '
        'FechaEntregaLabel
        '
        FechaEntregaLabel.AutoSize = True
        FechaEntregaLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        FechaEntregaLabel.Location = New System.Drawing.Point(51, 140)
        FechaEntregaLabel.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        FechaEntregaLabel.Name = "FechaEntregaLabel"
        FechaEntregaLabel.Size = New System.Drawing.Size(123, 15)
        FechaEntregaLabel.TabIndex = 1000000004
        FechaEntregaLabel.Text = "Fecha de Recepcion:"
        '
        'CantidadLabel
        '
        CantidadLabel.AutoSize = True
        CantidadLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        CantidadLabel.Location = New System.Drawing.Point(112, 169)
        CantidadLabel.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        CantidadLabel.Name = "CantidadLabel"
        CantidadLabel.Size = New System.Drawing.Size(59, 15)
        CantidadLabel.TabIndex = 1000000006
        CantidadLabel.Text = "Cantidad:"
        '
        'CostoUnitarioLabel
        '
        CostoUnitarioLabel.AutoSize = True
        CostoUnitarioLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        CostoUnitarioLabel.Location = New System.Drawing.Point(74, 312)
        CostoUnitarioLabel.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        CostoUnitarioLabel.Name = "CostoUnitarioLabel"
        CostoUnitarioLabel.Size = New System.Drawing.Size(101, 15)
        CostoUnitarioLabel.TabIndex = 1000000008
        CostoUnitarioLabel.Text = "Costo Bruto Unit.:"
        '
        'ProductoIDLabel
        '
        ProductoIDLabel.AutoSize = True
        ProductoIDLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ProductoIDLabel.Location = New System.Drawing.Point(87, 107)
        ProductoIDLabel.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        ProductoIDLabel.Name = "ProductoIDLabel"
        ProductoIDLabel.Size = New System.Drawing.Size(59, 15)
        ProductoIDLabel.TabIndex = 1000000012
        ProductoIDLabel.Text = "Producto:"
        '
        'Label8
        '
        Label8.AutoSize = True
        Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label8.Location = New System.Drawing.Point(80, 83)
        Label8.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Label8.Name = "Label8"
        Label8.Size = New System.Drawing.Size(69, 15)
        Label8.TabIndex = 1000000040
        Label8.Text = "Categorias:"
        '
        'Label4
        '
        Label4.AutoSize = True
        Label4.Location = New System.Drawing.Point(194, 90)
        Label4.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Label4.Name = "Label4"
        Label4.Size = New System.Drawing.Size(22, 13)
        Label4.TabIndex = 1000000039
        Label4.Text = "Bs."
        '
        'Label6
        '
        Label6.AutoSize = True
        Label6.Location = New System.Drawing.Point(23, 90)
        Label6.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Label6.Name = "Label6"
        Label6.Size = New System.Drawing.Size(62, 13)
        Label6.TabIndex = 1000000038
        Label6.Text = "Precio Unit:"
        '
        'Label7
        '
        Label7.AutoSize = True
        Label7.Location = New System.Drawing.Point(46, 67)
        Label7.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Label7.Name = "Label7"
        Label7.Size = New System.Drawing.Size(38, 13)
        Label7.TabIndex = 1000000036
        Label7.Text = "Stock:"
        '
        'Label5
        '
        Label5.AutoSize = True
        Label5.Location = New System.Drawing.Point(19, 23)
        Label5.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Label5.Name = "Label5"
        Label5.Size = New System.Drawing.Size(66, 13)
        Label5.TabIndex = 1000000034
        Label5.Text = "Descripcion:"
        '
        'Label1
        '
        Label1.AutoSize = True
        Label1.Location = New System.Drawing.Point(194, 114)
        Label1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Label1.Name = "Label1"
        Label1.Size = New System.Drawing.Size(22, 13)
        Label1.TabIndex = 1000000042
        Label1.Text = "Bs."
        '
        'Label2
        '
        Label2.AutoSize = True
        Label2.Location = New System.Drawing.Point(46, 114)
        Label2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Label2.Name = "Label2"
        Label2.Size = New System.Drawing.Size(37, 13)
        Label2.TabIndex = 1000000041
        Label2.Text = "Costo:"
        '
        'Label3
        '
        Label3.AutoSize = True
        Label3.Location = New System.Drawing.Point(664, 306)
        Label3.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Label3.Name = "Label3"
        Label3.Size = New System.Drawing.Size(22, 13)
        Label3.TabIndex = 1000000047
        Label3.Text = "Bs."
        '
        'Label9
        '
        Label9.AutoSize = True
        Label9.Location = New System.Drawing.Point(478, 300)
        Label9.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Label9.Name = "Label9"
        Label9.Size = New System.Drawing.Size(88, 26)
        Label9.TabIndex = 1000000046
        Label9.Text = "Nuevo Costo " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Neto Ponderado:"
        '
        'Label11
        '
        Label11.AutoSize = True
        Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label11.Location = New System.Drawing.Point(71, 285)
        Label11.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Label11.Name = "Label11"
        Label11.Size = New System.Drawing.Size(103, 15)
        Label11.TabIndex = 1000000048
        Label11.Text = "Costo Bruto Total:"
        '
        'Label14
        '
        Label14.AutoSize = True
        Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label14.Location = New System.Drawing.Point(36, 53)
        Label14.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Label14.Name = "Label14"
        Label14.Size = New System.Drawing.Size(116, 15)
        Label14.TabIndex = 1000000056
        Label14.Text = "Costo Neto Unitario:"
        '
        'Label17
        '
        Label17.AutoSize = True
        Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label17.Location = New System.Drawing.Point(15, 27)
        Label17.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Label17.Name = "Label17"
        Label17.Size = New System.Drawing.Size(135, 15)
        Label17.TabIndex = 1000000062
        Label17.Text = "Costo Neto Uni. x Cant :"
        '
        'Label19
        '
        Label19.AutoSize = True
        Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label19.Location = New System.Drawing.Point(71, 49)
        Label19.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Label19.Name = "Label19"
        Label19.Size = New System.Drawing.Size(83, 15)
        Label19.TabIndex = 1000000067
        Label19.Text = "Total Original:"
        '
        'Label20
        '
        Label20.AutoSize = True
        Label20.Location = New System.Drawing.Point(664, 269)
        Label20.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Label20.Name = "Label20"
        Label20.Size = New System.Drawing.Size(22, 13)
        Label20.TabIndex = 1000000071
        Label20.Text = "Bs."
        '
        'Label21
        '
        Label21.AutoSize = True
        Label21.Location = New System.Drawing.Point(500, 264)
        Label21.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Label21.Name = "Label21"
        Label21.Size = New System.Drawing.Size(65, 26)
        Label21.TabIndex = 1000000070
        Label21.Text = "Costo Bruto " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Ponderado:"
        '
        'Label22
        '
        Label22.AutoSize = True
        Label22.Location = New System.Drawing.Point(194, 138)
        Label22.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Label22.Name = "Label22"
        Label22.Size = New System.Drawing.Size(22, 13)
        Label22.TabIndex = 1000000055
        Label22.Text = "Bs."
        '
        'Label23
        '
        Label23.AutoSize = True
        Label23.Location = New System.Drawing.Point(16, 138)
        Label23.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Label23.Name = "Label23"
        Label23.Size = New System.Drawing.Size(63, 13)
        Label23.TabIndex = 1000000054
        Label23.Text = "Costo Neto:"
        '
        'Label24
        '
        Label24.AutoSize = True
        Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label24.Location = New System.Drawing.Point(137, 348)
        Label24.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Label24.Name = "Label24"
        Label24.Size = New System.Drawing.Size(27, 15)
        Label24.TabIndex = 1000000074
        Label24.Text = "IVA:"
        '
        'Label25
        '
        Label25.AutoSize = True
        Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label25.Location = New System.Drawing.Point(5, 456)
        Label25.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Label25.Name = "Label25"
        Label25.Size = New System.Drawing.Size(197, 15)
        Label25.TabIndex = 1000000075
        Label25.Text = "* Costo Neto es el costo menos IVA"
        '
        'PosibleFechaEntregaDateTimePicker
        '
        Me.PosibleFechaEntregaDateTimePicker.Checked = False
        Me.PosibleFechaEntregaDateTimePicker.CustomFormat = "dd/MM/yyyy   HH:mm"
        Me.PosibleFechaEntregaDateTimePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.PosibleFechaEntregaDateTimePicker.Location = New System.Drawing.Point(637, 349)
        Me.PosibleFechaEntregaDateTimePicker.Margin = New System.Windows.Forms.Padding(2)
        Me.PosibleFechaEntregaDateTimePicker.Name = "PosibleFechaEntregaDateTimePicker"
        Me.PosibleFechaEntregaDateTimePicker.ShowCheckBox = True
        Me.PosibleFechaEntregaDateTimePicker.Size = New System.Drawing.Size(151, 20)
        Me.PosibleFechaEntregaDateTimePicker.TabIndex = 3
        Me.PosibleFechaEntregaDateTimePicker.Visible = False
        '
        'FechaEntregaDateTimePicker
        '
        Me.FechaEntregaDateTimePicker.CustomFormat = "dd/MM/yyyy   HH:mm"
        Me.FechaEntregaDateTimePicker.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FechaEntregaDateTimePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.FechaEntregaDateTimePicker.Location = New System.Drawing.Point(174, 136)
        Me.FechaEntregaDateTimePicker.Margin = New System.Windows.Forms.Padding(2)
        Me.FechaEntregaDateTimePicker.Name = "FechaEntregaDateTimePicker"
        Me.FechaEntregaDateTimePicker.ShowCheckBox = True
        Me.FechaEntregaDateTimePicker.Size = New System.Drawing.Size(164, 21)
        Me.FechaEntregaDateTimePicker.TabIndex = 5
        '
        'CantidadCuadroDeTexto
        '
        Me.CantidadCuadroDeTexto.EsUnicoCampo = ""
        Me.CantidadCuadroDeTexto.EsUnicoCampoID = ""
        Me.CantidadCuadroDeTexto.EsUnicoID = 0
        Me.CantidadCuadroDeTexto.EsUnicoTabla = ""
        Me.CantidadCuadroDeTexto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CantidadCuadroDeTexto.Location = New System.Drawing.Point(174, 166)
        Me.CantidadCuadroDeTexto.Margin = New System.Windows.Forms.Padding(2)
        Me.CantidadCuadroDeTexto.Minimo = 0
        Me.CantidadCuadroDeTexto.Modificado = False
        Me.CantidadCuadroDeTexto.Name = "CantidadCuadroDeTexto"
        Me.CantidadCuadroDeTexto.Numerico_EsNumerico = True
        Me.CantidadCuadroDeTexto.Numerico_NumeroDecimales = 0
        Me.CantidadCuadroDeTexto.Numerico_SeparadorMiles = False
        Me.CantidadCuadroDeTexto.Obligatorio = False
        Me.CantidadCuadroDeTexto.ParametroID = 0
        Me.CantidadCuadroDeTexto.Size = New System.Drawing.Size(88, 21)
        Me.CantidadCuadroDeTexto.TabIndex = 6
        Me.CantidadCuadroDeTexto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.CantidadCuadroDeTexto.ValorMaximo = 0.0R
        Me.CantidadCuadroDeTexto.ValorMinimo = 0.0R
        '
        'cboProductoID
        '
        Me.cboProductoID.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cboProductoID.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboProductoID.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboProductoID.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.cboProductoID.FormattingEnabled = True
        Me.cboProductoID.Location = New System.Drawing.Point(151, 103)
        Me.cboProductoID.Margin = New System.Windows.Forms.Padding(2)
        Me.cboProductoID.Name = "cboProductoID"
        Me.cboProductoID.Size = New System.Drawing.Size(236, 21)
        Me.cboProductoID.TabIndex = 3
        '
        'butProductos
        '
        Me.butProductos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.butProductos.Image = Global.ControlConsumo.My.Resources.Resources.Insertar
        Me.butProductos.Location = New System.Drawing.Point(389, 98)
        Me.butProductos.Margin = New System.Windows.Forms.Padding(2)
        Me.butProductos.Name = "butProductos"
        Me.butProductos.Size = New System.Drawing.Size(28, 28)
        Me.butProductos.TabIndex = 4
        Me.butProductos.UseVisualStyleBackColor = True
        '
        'cboTipoProducto
        '
        Me.cboTipoProducto.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cboTipoProducto.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboTipoProducto.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTipoProducto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.cboTipoProducto.FormattingEnabled = True
        Me.cboTipoProducto.Location = New System.Drawing.Point(151, 78)
        Me.cboTipoProducto.Margin = New System.Windows.Forms.Padding(2)
        Me.cboTipoProducto.Name = "cboTipoProducto"
        Me.cboTipoProducto.Size = New System.Drawing.Size(236, 21)
        Me.cboTipoProducto.TabIndex = 2
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Label22)
        Me.GroupBox1.Controls.Add(Label23)
        Me.GroupBox1.Controls.Add(Me.txtCostoBruto)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.txtPrecioActual)
        Me.GroupBox1.Controls.Add(Label1)
        Me.GroupBox1.Controls.Add(Label2)
        Me.GroupBox1.Controls.Add(Me.txtcosto)
        Me.GroupBox1.Controls.Add(Label4)
        Me.GroupBox1.Controls.Add(Label6)
        Me.GroupBox1.Controls.Add(Me.txtProdPrecioUnit)
        Me.GroupBox1.Controls.Add(Label7)
        Me.GroupBox1.Controls.Add(Me.txtProdStock)
        Me.GroupBox1.Controls.Add(Label5)
        Me.GroupBox1.Controls.Add(Me.txtProdDescripcion)
        Me.GroupBox1.Location = New System.Drawing.Point(453, 46)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(2)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(2)
        Me.GroupBox1.Size = New System.Drawing.Size(322, 184)
        Me.GroupBox1.TabIndex = 1000000043
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Producto"
        '
        'txtCostoBruto
        '
        Me.txtCostoBruto.Location = New System.Drawing.Point(85, 134)
        Me.txtCostoBruto.Margin = New System.Windows.Forms.Padding(2)
        Me.txtCostoBruto.Name = "txtCostoBruto"
        Me.txtCostoBruto.ReadOnly = True
        Me.txtCostoBruto.Size = New System.Drawing.Size(105, 20)
        Me.txtCostoBruto.TabIndex = 1000000053
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(231, 71)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(75, 13)
        Me.Label12.TabIndex = 1000000051
        Me.Label12.Text = "Nuevo Precio:"
        Me.Label12.Visible = False
        '
        'txtPrecioActual
        '
        Me.txtPrecioActual.EsUnicoCampo = ""
        Me.txtPrecioActual.EsUnicoCampoID = ""
        Me.txtPrecioActual.EsUnicoID = 0
        Me.txtPrecioActual.EsUnicoTabla = ""
        Me.txtPrecioActual.Location = New System.Drawing.Point(220, 86)
        Me.txtPrecioActual.Margin = New System.Windows.Forms.Padding(2)
        Me.txtPrecioActual.Minimo = 0
        Me.txtPrecioActual.Modificado = False
        Me.txtPrecioActual.Name = "txtPrecioActual"
        Me.txtPrecioActual.Numerico_EsNumerico = True
        Me.txtPrecioActual.Numerico_NumeroDecimales = 2
        Me.txtPrecioActual.Numerico_SeparadorMiles = False
        Me.txtPrecioActual.Obligatorio = False
        Me.txtPrecioActual.ParametroID = 0
        Me.txtPrecioActual.Size = New System.Drawing.Size(95, 20)
        Me.txtPrecioActual.TabIndex = 1000000052
        Me.txtPrecioActual.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtPrecioActual.ValorMaximo = 0.0R
        Me.txtPrecioActual.ValorMinimo = 0.0R
        Me.txtPrecioActual.Visible = False
        '
        'txtcosto
        '
        Me.txtcosto.Location = New System.Drawing.Point(85, 110)
        Me.txtcosto.Margin = New System.Windows.Forms.Padding(2)
        Me.txtcosto.Name = "txtcosto"
        Me.txtcosto.ReadOnly = True
        Me.txtcosto.Size = New System.Drawing.Size(105, 20)
        Me.txtcosto.TabIndex = 1000000040
        '
        'txtProdPrecioUnit
        '
        Me.txtProdPrecioUnit.Location = New System.Drawing.Point(85, 86)
        Me.txtProdPrecioUnit.Margin = New System.Windows.Forms.Padding(2)
        Me.txtProdPrecioUnit.Name = "txtProdPrecioUnit"
        Me.txtProdPrecioUnit.ReadOnly = True
        Me.txtProdPrecioUnit.Size = New System.Drawing.Size(105, 20)
        Me.txtProdPrecioUnit.TabIndex = 1000000037
        '
        'txtProdStock
        '
        Me.txtProdStock.Location = New System.Drawing.Point(85, 63)
        Me.txtProdStock.Margin = New System.Windows.Forms.Padding(2)
        Me.txtProdStock.Name = "txtProdStock"
        Me.txtProdStock.ReadOnly = True
        Me.txtProdStock.Size = New System.Drawing.Size(54, 20)
        Me.txtProdStock.TabIndex = 1000000035
        '
        'txtProdDescripcion
        '
        Me.txtProdDescripcion.Location = New System.Drawing.Point(85, 21)
        Me.txtProdDescripcion.Margin = New System.Windows.Forms.Padding(2)
        Me.txtProdDescripcion.Multiline = True
        Me.txtProdDescripcion.Name = "txtProdDescripcion"
        Me.txtProdDescripcion.ReadOnly = True
        Me.txtProdDescripcion.Size = New System.Drawing.Size(171, 38)
        Me.txtProdDescripcion.TabIndex = 1000000033
        '
        'lbBs
        '
        Me.lbBs.AutoSize = True
        Me.lbBs.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbBs.Location = New System.Drawing.Point(268, 312)
        Me.lbBs.Name = "lbBs"
        Me.lbBs.Size = New System.Drawing.Size(24, 15)
        Me.lbBs.TabIndex = 1000000044
        Me.lbBs.Text = "Bs."
        '
        'txtNuevocosto
        '
        Me.txtNuevocosto.Location = New System.Drawing.Point(572, 303)
        Me.txtNuevocosto.Margin = New System.Windows.Forms.Padding(2)
        Me.txtNuevocosto.Name = "txtNuevocosto"
        Me.txtNuevocosto.ReadOnly = True
        Me.txtNuevocosto.Size = New System.Drawing.Size(88, 20)
        Me.txtNuevocosto.TabIndex = 1000000045
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(268, 288)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(24, 15)
        Me.Label10.TabIndex = 1000000050
        Me.Label10.Text = "Bs."
        '
        'txtCostoUnitario
        '
        Me.txtCostoUnitario.EsUnicoCampo = ""
        Me.txtCostoUnitario.EsUnicoCampoID = ""
        Me.txtCostoUnitario.EsUnicoID = 0
        Me.txtCostoUnitario.EsUnicoTabla = ""
        Me.txtCostoUnitario.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCostoUnitario.Location = New System.Drawing.Point(155, 50)
        Me.txtCostoUnitario.Margin = New System.Windows.Forms.Padding(2)
        Me.txtCostoUnitario.Minimo = 0
        Me.txtCostoUnitario.Modificado = False
        Me.txtCostoUnitario.Name = "txtCostoUnitario"
        Me.txtCostoUnitario.Numerico_EsNumerico = True
        Me.txtCostoUnitario.Numerico_NumeroDecimales = 3
        Me.txtCostoUnitario.Numerico_SeparadorMiles = False
        Me.txtCostoUnitario.Obligatorio = False
        Me.txtCostoUnitario.ParametroID = 0
        Me.txtCostoUnitario.Size = New System.Drawing.Size(88, 21)
        Me.txtCostoUnitario.TabIndex = 15
        Me.txtCostoUnitario.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtCostoUnitario.ValorMaximo = 0.0R
        Me.txtCostoUnitario.ValorMinimo = 0.0R
        '
        'butBuscar
        '
        Me.butBuscar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.butBuscar.Location = New System.Drawing.Point(151, 50)
        Me.butBuscar.Name = "butBuscar"
        Me.butBuscar.Size = New System.Drawing.Size(57, 23)
        Me.butBuscar.TabIndex = 1
        Me.butBuscar.Text = "Buscar"
        Me.butBuscar.UseVisualStyleBackColor = True
        '
        'txtCostoTotal
        '
        Me.txtCostoTotal.EsUnicoCampo = ""
        Me.txtCostoTotal.EsUnicoCampoID = ""
        Me.txtCostoTotal.EsUnicoID = 0
        Me.txtCostoTotal.EsUnicoTabla = ""
        Me.txtCostoTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCostoTotal.Location = New System.Drawing.Point(177, 282)
        Me.txtCostoTotal.Margin = New System.Windows.Forms.Padding(2)
        Me.txtCostoTotal.Minimo = 0
        Me.txtCostoTotal.Modificado = False
        Me.txtCostoTotal.Name = "txtCostoTotal"
        Me.txtCostoTotal.Numerico_EsNumerico = True
        Me.txtCostoTotal.Numerico_NumeroDecimales = 3
        Me.txtCostoTotal.Numerico_SeparadorMiles = False
        Me.txtCostoTotal.Obligatorio = False
        Me.txtCostoTotal.ParametroID = 0
        Me.txtCostoTotal.Size = New System.Drawing.Size(88, 21)
        Me.txtCostoTotal.TabIndex = 10
        Me.txtCostoTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtCostoTotal.ValorMaximo = 0.0R
        Me.txtCostoTotal.ValorMinimo = 0.0R
        '
        'lblPresentacion
        '
        Me.lblPresentacion.AutoSize = True
        Me.lblPresentacion.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPresentacion.Location = New System.Drawing.Point(267, 169)
        Me.lblPresentacion.Name = "lblPresentacion"
        Me.lblPresentacion.Size = New System.Drawing.Size(60, 15)
        Me.lblPresentacion.TabIndex = 1000000054
        Me.lblPresentacion.Text = "Unidades"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(243, 54)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(24, 15)
        Me.Label13.TabIndex = 1000000057
        Me.Label13.Text = "Bs."
        '
        'TxtCostoNeto
        '
        Me.TxtCostoNeto.Enabled = False
        Me.TxtCostoNeto.EsUnicoCampo = ""
        Me.TxtCostoNeto.EsUnicoCampoID = ""
        Me.TxtCostoNeto.EsUnicoID = 0
        Me.TxtCostoNeto.EsUnicoTabla = ""
        Me.TxtCostoNeto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtCostoNeto.Location = New System.Drawing.Point(177, 310)
        Me.TxtCostoNeto.Margin = New System.Windows.Forms.Padding(2)
        Me.TxtCostoNeto.Minimo = 0
        Me.TxtCostoNeto.Modificado = False
        Me.TxtCostoNeto.Name = "TxtCostoNeto"
        Me.TxtCostoNeto.Numerico_EsNumerico = True
        Me.TxtCostoNeto.Numerico_NumeroDecimales = 3
        Me.TxtCostoNeto.Numerico_SeparadorMiles = False
        Me.TxtCostoNeto.Obligatorio = False
        Me.TxtCostoNeto.ParametroID = 0
        Me.TxtCostoNeto.Size = New System.Drawing.Size(88, 21)
        Me.TxtCostoNeto.TabIndex = 11
        Me.TxtCostoNeto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TxtCostoNeto.ValorMaximo = 0.0R
        Me.TxtCostoNeto.ValorMinimo = 0.0R
        '
        'cboPorcentaje
        '
        Me.cboPorcentaje.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboPorcentaje.FormattingEnabled = True
        Me.cboPorcentaje.Items.AddRange(New Object() {"0", "1", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "2", "20", "21", "22", "23", "24", "25", "3", "4", "5", "6", "7", "8", "9"})
        Me.cboPorcentaje.Location = New System.Drawing.Point(181, 345)
        Me.cboPorcentaje.Name = "cboPorcentaje"
        Me.cboPorcentaje.Size = New System.Drawing.Size(50, 23)
        Me.cboPorcentaje.TabIndex = 12
        Me.cboPorcentaje.Text = "0"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(237, 350)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(18, 15)
        Me.Label15.TabIndex = 1000000059
        Me.Label15.Text = "%"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(691, 275)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 1000000060
        Me.Button1.Text = "Update P.M"
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(243, 28)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(24, 15)
        Me.Label16.TabIndex = 1000000063
        Me.Label16.Text = "Bs."
        '
        'TxtCostoSF
        '
        Me.TxtCostoSF.Enabled = False
        Me.TxtCostoSF.EsUnicoCampo = ""
        Me.TxtCostoSF.EsUnicoCampoID = ""
        Me.TxtCostoSF.EsUnicoID = 0
        Me.TxtCostoSF.EsUnicoTabla = ""
        Me.TxtCostoSF.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtCostoSF.Location = New System.Drawing.Point(155, 24)
        Me.TxtCostoSF.Margin = New System.Windows.Forms.Padding(2)
        Me.TxtCostoSF.Minimo = 0
        Me.TxtCostoSF.Modificado = False
        Me.TxtCostoSF.Name = "TxtCostoSF"
        Me.TxtCostoSF.Numerico_EsNumerico = True
        Me.TxtCostoSF.Numerico_NumeroDecimales = 3
        Me.TxtCostoSF.Numerico_SeparadorMiles = False
        Me.TxtCostoSF.Obligatorio = False
        Me.TxtCostoSF.ParametroID = 0
        Me.TxtCostoSF.Size = New System.Drawing.Size(88, 21)
        Me.TxtCostoSF.TabIndex = 14
        Me.TxtCostoSF.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TxtCostoSF.ValorMaximo = 0.0R
        Me.TxtCostoSF.ValorMinimo = 0.0R
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label16)
        Me.GroupBox2.Controls.Add(Me.Label13)
        Me.GroupBox2.Controls.Add(Label14)
        Me.GroupBox2.Controls.Add(Label17)
        Me.GroupBox2.Controls.Add(Me.txtCostoUnitario)
        Me.GroupBox2.Controls.Add(Me.TxtCostoSF)
        Me.GroupBox2.Location = New System.Drawing.Point(24, 368)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(349, 88)
        Me.GroupBox2.TabIndex = 13
        Me.GroupBox2.TabStop = False
        '
        'LblDescuento
        '
        Me.LblDescuento.AutoSize = True
        Me.LblDescuento.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblDescuento.Location = New System.Drawing.Point(56, 16)
        Me.LblDescuento.Name = "LblDescuento"
        Me.LblDescuento.Size = New System.Drawing.Size(11, 16)
        Me.LblDescuento.TabIndex = 1000000065
        Me.LblDescuento.Text = "."
        '
        'txtPrecioOriginal
        '
        Me.txtPrecioOriginal.EsUnicoCampo = ""
        Me.txtPrecioOriginal.EsUnicoCampoID = ""
        Me.txtPrecioOriginal.EsUnicoID = 0
        Me.txtPrecioOriginal.EsUnicoTabla = ""
        Me.txtPrecioOriginal.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPrecioOriginal.Location = New System.Drawing.Point(153, 46)
        Me.txtPrecioOriginal.Margin = New System.Windows.Forms.Padding(2)
        Me.txtPrecioOriginal.Minimo = 0
        Me.txtPrecioOriginal.Modificado = False
        Me.txtPrecioOriginal.Name = "txtPrecioOriginal"
        Me.txtPrecioOriginal.Numerico_EsNumerico = True
        Me.txtPrecioOriginal.Numerico_NumeroDecimales = 3
        Me.txtPrecioOriginal.Numerico_SeparadorMiles = False
        Me.txtPrecioOriginal.Obligatorio = False
        Me.txtPrecioOriginal.ParametroID = 0
        Me.txtPrecioOriginal.Size = New System.Drawing.Size(88, 21)
        Me.txtPrecioOriginal.TabIndex = 8
        Me.txtPrecioOriginal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtPrecioOriginal.ValorMaximo = 0.0R
        Me.txtPrecioOriginal.ValorMinimo = 0.0R
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(244, 49)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(24, 15)
        Me.Label18.TabIndex = 1000000068
        Me.Label18.Text = "Bs."
        '
        'txtNuevoCostoBruto
        '
        Me.txtNuevoCostoBruto.Location = New System.Drawing.Point(572, 266)
        Me.txtNuevoCostoBruto.Margin = New System.Windows.Forms.Padding(2)
        Me.txtNuevoCostoBruto.Name = "txtNuevoCostoBruto"
        Me.txtNuevoCostoBruto.ReadOnly = True
        Me.txtNuevoCostoBruto.Size = New System.Drawing.Size(88, 20)
        Me.txtNuevoCostoBruto.TabIndex = 1000000069
        '
        'Button2
        '
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Location = New System.Drawing.Point(269, 42)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(71, 31)
        Me.Button2.TabIndex = 9
        Me.Button2.Text = "&Aplicar"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Button2)
        Me.GroupBox3.Controls.Add(Me.txtPrecioOriginal)
        Me.GroupBox3.Controls.Add(Me.Label18)
        Me.GroupBox3.Controls.Add(Label19)
        Me.GroupBox3.Controls.Add(Me.LblDescuento)
        Me.GroupBox3.Location = New System.Drawing.Point(24, 188)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(349, 82)
        Me.GroupBox3.TabIndex = 7
        Me.GroupBox3.TabStop = False
        '
        'frmEntDetalleProductosCompra
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(831, 474)
        Me.Controls.Add(Label25)
        Me.Controls.Add(Label24)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Label20)
        Me.Controls.Add(Label21)
        Me.Controls.Add(Me.txtNuevoCostoBruto)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.cboPorcentaje)
        Me.Controls.Add(Me.TxtCostoNeto)
        Me.Controls.Add(Me.lblPresentacion)
        Me.Controls.Add(Me.txtCostoTotal)
        Me.Controls.Add(Me.butBuscar)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Label11)
        Me.Controls.Add(Label3)
        Me.Controls.Add(Label9)
        Me.Controls.Add(Me.txtNuevocosto)
        Me.Controls.Add(Me.lbBs)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.cboTipoProducto)
        Me.Controls.Add(Label8)
        Me.Controls.Add(Me.butProductos)
        Me.Controls.Add(Me.cboProductoID)
        Me.Controls.Add(PosibleFechaEntregaLabel)
        Me.Controls.Add(Me.PosibleFechaEntregaDateTimePicker)
        Me.Controls.Add(FechaEntregaLabel)
        Me.Controls.Add(Me.FechaEntregaDateTimePicker)
        Me.Controls.Add(CantidadLabel)
        Me.Controls.Add(Me.CantidadCuadroDeTexto)
        Me.Controls.Add(CostoUnitarioLabel)
        Me.Controls.Add(ProductoIDLabel)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmEntDetalleProductosCompra"
        Me.Controls.SetChildIndex(ProductoIDLabel, 0)
        Me.Controls.SetChildIndex(CostoUnitarioLabel, 0)
        Me.Controls.SetChildIndex(Me.CantidadCuadroDeTexto, 0)
        Me.Controls.SetChildIndex(CantidadLabel, 0)
        Me.Controls.SetChildIndex(Me.FechaEntregaDateTimePicker, 0)
        Me.Controls.SetChildIndex(FechaEntregaLabel, 0)
        Me.Controls.SetChildIndex(Me.PosibleFechaEntregaDateTimePicker, 0)
        Me.Controls.SetChildIndex(PosibleFechaEntregaLabel, 0)
        Me.Controls.SetChildIndex(Me.cboProductoID, 0)
        Me.Controls.SetChildIndex(Me.butProductos, 0)
        Me.Controls.SetChildIndex(Label8, 0)
        Me.Controls.SetChildIndex(Me.cboTipoProducto, 0)
        Me.Controls.SetChildIndex(Me.GroupBox1, 0)
        Me.Controls.SetChildIndex(Me.lbBs, 0)
        Me.Controls.SetChildIndex(Me.txtNuevocosto, 0)
        Me.Controls.SetChildIndex(Label9, 0)
        Me.Controls.SetChildIndex(Label3, 0)
        Me.Controls.SetChildIndex(Label11, 0)
        Me.Controls.SetChildIndex(Me.Label10, 0)
        Me.Controls.SetChildIndex(Me.txtTodoCorrecto, 0)
        Me.Controls.SetChildIndex(Me.butBuscar, 0)
        Me.Controls.SetChildIndex(Me.txtCostoTotal, 0)
        Me.Controls.SetChildIndex(Me.lblPresentacion, 0)
        Me.Controls.SetChildIndex(Me.TxtCostoNeto, 0)
        Me.Controls.SetChildIndex(Me.cboPorcentaje, 0)
        Me.Controls.SetChildIndex(Me.Label15, 0)
        Me.Controls.SetChildIndex(Me.Button1, 0)
        Me.Controls.SetChildIndex(Me.GroupBox2, 0)
        Me.Controls.SetChildIndex(Me.txtNuevoCostoBruto, 0)
        Me.Controls.SetChildIndex(Label21, 0)
        Me.Controls.SetChildIndex(Label20, 0)
        Me.Controls.SetChildIndex(Me.GroupBox3, 0)
        Me.Controls.SetChildIndex(Label24, 0)
        Me.Controls.SetChildIndex(Label25, 0)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PosibleFechaEntregaDateTimePicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents FechaEntregaDateTimePicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents CantidadCuadroDeTexto As ControlConsumo.CuadroDeTexto
    Friend WithEvents cboProductoID As ControlConsumo.ComboSYBEMEX
    Friend WithEvents butProductos As System.Windows.Forms.Button
    Friend WithEvents cboTipoProducto As ControlConsumo.ComboSYBEMEX
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtProdPrecioUnit As System.Windows.Forms.TextBox
    Friend WithEvents txtProdStock As System.Windows.Forms.TextBox
    Friend WithEvents txtProdDescripcion As System.Windows.Forms.TextBox
    Friend WithEvents lbBs As System.Windows.Forms.Label
    Friend WithEvents txtcosto As System.Windows.Forms.TextBox
    Friend WithEvents txtNuevocosto As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtCostoUnitario As ControlConsumo.CuadroDeTexto
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtPrecioActual As ControlConsumo.CuadroDeTexto
    Friend WithEvents butBuscar As System.Windows.Forms.Button
    Friend WithEvents txtCostoTotal As ControlConsumo.CuadroDeTexto
    Friend WithEvents lblPresentacion As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents TxtCostoNeto As ControlConsumo.CuadroDeTexto
    Friend WithEvents cboPorcentaje As ControlConsumo.ComboSYBEMEX
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents TxtCostoSF As ControlConsumo.CuadroDeTexto
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents LblDescuento As System.Windows.Forms.Label
    Friend WithEvents txtPrecioOriginal As ControlConsumo.CuadroDeTexto
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtNuevoCostoBruto As System.Windows.Forms.TextBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents txtCostoBruto As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
End Class
