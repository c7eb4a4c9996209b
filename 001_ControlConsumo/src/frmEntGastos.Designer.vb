<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEntGastos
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
        Dim FechaSalidaLabel As System.Windows.Forms.Label
        Dim FechaProgramadaLabel As System.Windows.Forms.Label
        Dim MontoLabel As System.Windows.Forms.Label
        Dim RecibiFacturaLabel As System.Windows.Forms.Label
        Dim ObservacionLabel As System.Windows.Forms.Label
        Dim TipoGastoIDLabel As System.Windows.Forms.Label
        Dim Label1 As System.Windows.Forms.Label
        Dim Label2 As System.Windows.Forms.Label
        Dim Label14 As System.Windows.Forms.Label
        Dim Label13 As System.Windows.Forms.Label
        Dim Label12 As System.Windows.Forms.Label
        Dim Label10 As System.Windows.Forms.Label
        Dim Label11 As System.Windows.Forms.Label
        Dim Label7 As System.Windows.Forms.Label
        Dim Label9 As System.Windows.Forms.Label
        Dim Label4 As System.Windows.Forms.Label
        Dim Label5 As System.Windows.Forms.Label
        Dim Label8 As System.Windows.Forms.Label
        Dim Label6 As System.Windows.Forms.Label
        Dim Label15 As System.Windows.Forms.Label
        Dim Label16 As System.Windows.Forms.Label
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEntGastos))
        Me.FechaSalidaDateTimePicker = New System.Windows.Forms.DateTimePicker
        Me.FechaProgramadaDateTimePicker = New System.Windows.Forms.DateTimePicker
        Me.MontoCuadroDeTexto = New ControlConsumo.CuadroDeTexto
        Me.RecibiFacturaCheckBox = New System.Windows.Forms.CheckBox
        Me.txtObservacion = New ControlConsumo.CuadroDeTexto
        Me.cboTipoGastoID = New ControlConsumo.ComboSYBEMEX
        Me.butTiposGastos = New System.Windows.Forms.Button
        Me.LbDol = New System.Windows.Forms.Label
        Me.lbBs = New System.Windows.Forms.Label
        Me.cboPersonal = New ControlConsumo.ComboSYBEMEX
        Me.cboCuentas = New ControlConsumo.ComboSYBEMEX
        Me.txtTipoCambio = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.TotalCuadroTexto = New ControlConsumo.CuadroDeTexto
        Me.cboCategoriaGasto = New ControlConsumo.ComboSYBEMEX
        Me.lblGasto = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.butCargarQR = New System.Windows.Forms.Button
        Me.txtImporte = New ControlConsumo.CuadroDeTexto
        Me.txtMontoTotal = New ControlConsumo.CuadroDeTexto
        Me.ExcentoCuadroDeTexto = New ControlConsumo.CuadroDeTexto
        Me.ICECuadroDeTexto = New ControlConsumo.CuadroDeTexto
        Me.FechaFacturaDateTimePicker = New System.Windows.Forms.DateTimePicker
        Me.DescuentoCuadroDeTexto = New ControlConsumo.CuadroDeTexto
        Me.CodigoCuadroDeTexto = New ControlConsumo.CuadroDeTexto
        Me.txtNroAutorizacion = New ControlConsumo.CuadroDeTexto
        Me.NroFacturaCuadroDeTexto = New ControlConsumo.CuadroDeTexto
        Me.NombreCuadroDeTexto = New ControlConsumo.CuadroDeTexto
        Me.NitCuadroDeTexto = New ControlConsumo.CuadroDeTexto
        Me.cboProveedorId = New ControlConsumo.ComboSYBEMEX
        Me.BtnBuscar = New System.Windows.Forms.Button
        Me.butProveedores = New System.Windows.Forms.Button
        Me.chbImprimir = New System.Windows.Forms.CheckBox
        Me.ButImprimir = New System.Windows.Forms.Button
        FechaSalidaLabel = New System.Windows.Forms.Label
        FechaProgramadaLabel = New System.Windows.Forms.Label
        MontoLabel = New System.Windows.Forms.Label
        RecibiFacturaLabel = New System.Windows.Forms.Label
        ObservacionLabel = New System.Windows.Forms.Label
        TipoGastoIDLabel = New System.Windows.Forms.Label
        Label1 = New System.Windows.Forms.Label
        Label2 = New System.Windows.Forms.Label
        Label14 = New System.Windows.Forms.Label
        Label13 = New System.Windows.Forms.Label
        Label12 = New System.Windows.Forms.Label
        Label10 = New System.Windows.Forms.Label
        Label11 = New System.Windows.Forms.Label
        Label7 = New System.Windows.Forms.Label
        Label9 = New System.Windows.Forms.Label
        Label4 = New System.Windows.Forms.Label
        Label5 = New System.Windows.Forms.Label
        Label8 = New System.Windows.Forms.Label
        Label6 = New System.Windows.Forms.Label
        Label15 = New System.Windows.Forms.Label
        Label16 = New System.Windows.Forms.Label
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtTodoCorrecto
        '
        Me.txtTodoCorrecto.Margin = New System.Windows.Forms.Padding(4)
        '
        'FechaSalidaLabel
        '
        FechaSalidaLabel.AutoSize = True
        FechaSalidaLabel.Location = New System.Drawing.Point(35, 208)
        FechaSalidaLabel.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        FechaSalidaLabel.Name = "FechaSalidaLabel"
        FechaSalidaLabel.Size = New System.Drawing.Size(72, 13)
        FechaSalidaLabel.TabIndex = 1000000002
        FechaSalidaLabel.Text = "Fecha Salida:"
        '
        'FechaProgramadaLabel
        '
        FechaProgramadaLabel.AutoSize = True
        FechaProgramadaLabel.Location = New System.Drawing.Point(7, 234)
        FechaProgramadaLabel.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        FechaProgramadaLabel.Name = "FechaProgramadaLabel"
        FechaProgramadaLabel.Size = New System.Drawing.Size(100, 13)
        FechaProgramadaLabel.TabIndex = 1000000004
        FechaProgramadaLabel.Text = "Fecha Programada:"
        '
        'MontoLabel
        '
        MontoLabel.AutoSize = True
        MontoLabel.Location = New System.Drawing.Point(62, 260)
        MontoLabel.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        MontoLabel.Name = "MontoLabel"
        MontoLabel.Size = New System.Drawing.Size(45, 13)
        MontoLabel.TabIndex = 1000000006
        MontoLabel.Text = "Importe:"
        '
        'RecibiFacturaLabel
        '
        RecibiFacturaLabel.AutoSize = True
        RecibiFacturaLabel.Location = New System.Drawing.Point(28, 284)
        RecibiFacturaLabel.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        RecibiFacturaLabel.Name = "RecibiFacturaLabel"
        RecibiFacturaLabel.Size = New System.Drawing.Size(79, 13)
        RecibiFacturaLabel.TabIndex = 1000000008
        RecibiFacturaLabel.Text = "Recibi Factura:"
        '
        'ObservacionLabel
        '
        ObservacionLabel.AutoSize = True
        ObservacionLabel.Location = New System.Drawing.Point(37, 309)
        ObservacionLabel.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        ObservacionLabel.Name = "ObservacionLabel"
        ObservacionLabel.Size = New System.Drawing.Size(70, 13)
        ObservacionLabel.TabIndex = 1000000012
        ObservacionLabel.Text = "Observacion:"
        '
        'TipoGastoIDLabel
        '
        TipoGastoIDLabel.AutoSize = True
        TipoGastoIDLabel.Location = New System.Drawing.Point(45, 180)
        TipoGastoIDLabel.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        TipoGastoIDLabel.Name = "TipoGastoIDLabel"
        TipoGastoIDLabel.Size = New System.Drawing.Size(62, 13)
        TipoGastoIDLabel.TabIndex = 1000000014
        TipoGastoIDLabel.Text = "Tipo Gasto:"
        '
        'Label1
        '
        Label1.AutoSize = True
        Label1.Location = New System.Drawing.Point(56, 77)
        Label1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Label1.Name = "Label1"
        Label1.Size = New System.Drawing.Size(51, 13)
        Label1.TabIndex = 1000000034
        Label1.Text = "Personal:"
        '
        'Label2
        '
        Label2.AutoSize = True
        Label2.Location = New System.Drawing.Point(45, 129)
        Label2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Label2.Name = "Label2"
        Label2.Size = New System.Drawing.Size(62, 13)
        Label2.TabIndex = 1000000036
        Label2.Text = "Sacado de:"
        '
        'Label14
        '
        Label14.AutoSize = True
        Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label14.Location = New System.Drawing.Point(81, 325)
        Label14.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Label14.Name = "Label14"
        Label14.Size = New System.Drawing.Size(37, 15)
        Label14.TabIndex = 1000000064
        Label14.Text = "Total:"
        '
        'Label13
        '
        Label13.AutoSize = True
        Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label13.Location = New System.Drawing.Point(61, 243)
        Label13.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Label13.Name = "Label13"
        Label13.Size = New System.Drawing.Size(57, 15)
        Label13.TabIndex = 1000000062
        Label13.Text = "Excento :"
        '
        'Label12
        '
        Label12.AutoSize = True
        Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label12.Location = New System.Drawing.Point(86, 218)
        Label12.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Label12.Name = "Label12"
        Label12.Size = New System.Drawing.Size(32, 15)
        Label12.TabIndex = 1000000060
        Label12.Text = "ICE :"
        '
        'Label10
        '
        Label10.AutoSize = True
        Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label10.Location = New System.Drawing.Point(46, 298)
        Label10.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Label10.Name = "Label10"
        Label10.Size = New System.Drawing.Size(72, 15)
        Label10.TabIndex = 1000000058
        Label10.Text = "Descuento :"
        '
        'Label11
        '
        Label11.AutoSize = True
        Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label11.Location = New System.Drawing.Point(66, 271)
        Label11.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Label11.Name = "Label11"
        Label11.Size = New System.Drawing.Size(52, 15)
        Label11.TabIndex = 1000000056
        Label11.Text = "Importe:"
        '
        'Label7
        '
        Label7.AutoSize = True
        Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label7.Location = New System.Drawing.Point(71, 192)
        Label7.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Label7.Name = "Label7"
        Label7.Size = New System.Drawing.Size(47, 15)
        Label7.TabIndex = 1000000054
        Label7.Text = "Fecha :"
        '
        'Label9
        '
        Label9.AutoSize = True
        Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label9.Location = New System.Drawing.Point(66, 125)
        Label9.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Label9.Name = "Label9"
        Label9.Size = New System.Drawing.Size(52, 15)
        Label9.TabIndex = 1000000052
        Label9.Text = "Codigo :"
        '
        'Label4
        '
        Label4.AutoSize = True
        Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label4.Location = New System.Drawing.Point(18, 96)
        Label4.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Label4.Name = "Label4"
        Label4.Size = New System.Drawing.Size(100, 15)
        Label4.TabIndex = 1000000050
        Label4.Text = "Nro Autorizacion:"
        '
        'Label5
        '
        Label5.AutoSize = True
        Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label5.Location = New System.Drawing.Point(38, 69)
        Label5.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Label5.Name = "Label5"
        Label5.Size = New System.Drawing.Size(80, 15)
        Label5.TabIndex = 1000000048
        Label5.Text = "Nro. Factura :"
        '
        'Label8
        '
        Label8.AutoSize = True
        Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label8.Location = New System.Drawing.Point(60, 42)
        Label8.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Label8.Name = "Label8"
        Label8.Size = New System.Drawing.Size(58, 15)
        Label8.TabIndex = 1000000046
        Label8.Text = "Nombre :"
        '
        'Label6
        '
        Label6.AutoSize = True
        Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label6.Location = New System.Drawing.Point(90, 15)
        Label6.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Label6.Name = "Label6"
        Label6.Size = New System.Drawing.Size(28, 15)
        Label6.TabIndex = 1000000043
        Label6.Text = "Nit :"
        '
        'Label15
        '
        Label15.AutoSize = True
        Label15.Location = New System.Drawing.Point(54, 102)
        Label15.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Label15.Name = "Label15"
        Label15.Size = New System.Drawing.Size(53, 13)
        Label15.TabIndex = 1000000047
        Label15.Text = "Acreedor:"
        '
        'Label16
        '
        Label16.AutoSize = True
        Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label16.Location = New System.Drawing.Point(276, 88)
        Label16.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Label16.Name = "Label16"
        Label16.Size = New System.Drawing.Size(85, 30)
        Label16.TabIndex = 1000000066
        Label16.Text = "*solo SFV" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "no Electronica"
        '
        'FechaSalidaDateTimePicker
        '
        Me.FechaSalidaDateTimePicker.Checked = False
        Me.FechaSalidaDateTimePicker.CustomFormat = "dd/MM/yyyy   HH:mm"
        Me.FechaSalidaDateTimePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.FechaSalidaDateTimePicker.Location = New System.Drawing.Point(113, 204)
        Me.FechaSalidaDateTimePicker.Margin = New System.Windows.Forms.Padding(2)
        Me.FechaSalidaDateTimePicker.Name = "FechaSalidaDateTimePicker"
        Me.FechaSalidaDateTimePicker.ShowCheckBox = True
        Me.FechaSalidaDateTimePicker.Size = New System.Drawing.Size(151, 20)
        Me.FechaSalidaDateTimePicker.TabIndex = 6
        '
        'FechaProgramadaDateTimePicker
        '
        Me.FechaProgramadaDateTimePicker.Checked = False
        Me.FechaProgramadaDateTimePicker.CustomFormat = "dd/MM/yyyy   HH:mm"
        Me.FechaProgramadaDateTimePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.FechaProgramadaDateTimePicker.Location = New System.Drawing.Point(113, 229)
        Me.FechaProgramadaDateTimePicker.Margin = New System.Windows.Forms.Padding(2)
        Me.FechaProgramadaDateTimePicker.Name = "FechaProgramadaDateTimePicker"
        Me.FechaProgramadaDateTimePicker.ShowCheckBox = True
        Me.FechaProgramadaDateTimePicker.Size = New System.Drawing.Size(151, 20)
        Me.FechaProgramadaDateTimePicker.TabIndex = 7
        '
        'MontoCuadroDeTexto
        '
        Me.MontoCuadroDeTexto.EsUnicoCampo = ""
        Me.MontoCuadroDeTexto.EsUnicoCampoID = ""
        Me.MontoCuadroDeTexto.EsUnicoID = 0
        Me.MontoCuadroDeTexto.EsUnicoTabla = ""
        Me.MontoCuadroDeTexto.Location = New System.Drawing.Point(113, 257)
        Me.MontoCuadroDeTexto.Margin = New System.Windows.Forms.Padding(2)
        Me.MontoCuadroDeTexto.Minimo = 0
        Me.MontoCuadroDeTexto.Modificado = False
        Me.MontoCuadroDeTexto.Name = "MontoCuadroDeTexto"
        Me.MontoCuadroDeTexto.Numerico_EsNumerico = True
        Me.MontoCuadroDeTexto.Numerico_NumeroDecimales = CType(1, Short)
        Me.MontoCuadroDeTexto.Numerico_SeparadorMiles = False
        Me.MontoCuadroDeTexto.Obligatorio = False
        Me.MontoCuadroDeTexto.ParametroID = 0
        Me.MontoCuadroDeTexto.Size = New System.Drawing.Size(83, 20)
        Me.MontoCuadroDeTexto.TabIndex = 8
        Me.MontoCuadroDeTexto.Text = "0"
        Me.MontoCuadroDeTexto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.MontoCuadroDeTexto.ValorMaximo = CType(0, Double)
        Me.MontoCuadroDeTexto.ValorMinimo = CType(0, Double)
        '
        'RecibiFacturaCheckBox
        '
        Me.RecibiFacturaCheckBox.Location = New System.Drawing.Point(113, 282)
        Me.RecibiFacturaCheckBox.Margin = New System.Windows.Forms.Padding(2)
        Me.RecibiFacturaCheckBox.Name = "RecibiFacturaCheckBox"
        Me.RecibiFacturaCheckBox.Size = New System.Drawing.Size(48, 20)
        Me.RecibiFacturaCheckBox.TabIndex = 9
        Me.RecibiFacturaCheckBox.UseVisualStyleBackColor = True
        '
        'txtObservacion
        '
        Me.txtObservacion.EsUnicoCampo = ""
        Me.txtObservacion.EsUnicoCampoID = ""
        Me.txtObservacion.EsUnicoID = 0
        Me.txtObservacion.EsUnicoTabla = ""
        Me.txtObservacion.Location = New System.Drawing.Point(113, 307)
        Me.txtObservacion.Margin = New System.Windows.Forms.Padding(2)
        Me.txtObservacion.MaxLength = 500
        Me.txtObservacion.Minimo = 0
        Me.txtObservacion.Modificado = False
        Me.txtObservacion.Multiline = True
        Me.txtObservacion.Name = "txtObservacion"
        Me.txtObservacion.Numerico_EsNumerico = False
        Me.txtObservacion.Numerico_NumeroDecimales = CType(0, Short)
        Me.txtObservacion.Numerico_SeparadorMiles = False
        Me.txtObservacion.Obligatorio = False
        Me.txtObservacion.ParametroID = 0
        Me.txtObservacion.Size = New System.Drawing.Size(310, 113)
        Me.txtObservacion.TabIndex = 10
        Me.txtObservacion.ValorMaximo = CType(0, Double)
        Me.txtObservacion.ValorMinimo = CType(0, Double)
        '
        'cboTipoGastoID
        '
        Me.cboTipoGastoID.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboTipoGastoID.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboTipoGastoID.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTipoGastoID.FormattingEnabled = True
        Me.cboTipoGastoID.Location = New System.Drawing.Point(113, 177)
        Me.cboTipoGastoID.Margin = New System.Windows.Forms.Padding(2)
        Me.cboTipoGastoID.Name = "cboTipoGastoID"
        Me.cboTipoGastoID.Size = New System.Drawing.Size(218, 21)
        Me.cboTipoGastoID.TabIndex = 4
        '
        'butTiposGastos
        '
        Me.butTiposGastos.Image = My.Resources.Resources.Insertar
        Me.butTiposGastos.Location = New System.Drawing.Point(337, 177)
        Me.butTiposGastos.Margin = New System.Windows.Forms.Padding(2)
        Me.butTiposGastos.Name = "butTiposGastos"
        Me.butTiposGastos.Size = New System.Drawing.Size(28, 23)
        Me.butTiposGastos.TabIndex = 5
        Me.butTiposGastos.UseVisualStyleBackColor = True
        '
        'LbDol
        '
        Me.LbDol.AutoSize = True
        Me.LbDol.Location = New System.Drawing.Point(198, 262)
        Me.LbDol.Name = "LbDol"
        Me.LbDol.Size = New System.Drawing.Size(27, 13)
        Me.LbDol.TabIndex = 1000000031
        Me.LbDol.Text = "$us."
        Me.LbDol.Visible = False
        '
        'lbBs
        '
        Me.lbBs.AutoSize = True
        Me.lbBs.Location = New System.Drawing.Point(198, 262)
        Me.lbBs.Name = "lbBs"
        Me.lbBs.Size = New System.Drawing.Size(22, 13)
        Me.lbBs.TabIndex = 1000000032
        Me.lbBs.Text = "Bs."
        '
        'cboPersonal
        '
        Me.cboPersonal.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboPersonal.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboPersonal.Enabled = False
        Me.cboPersonal.FormattingEnabled = True
        Me.cboPersonal.Location = New System.Drawing.Point(113, 73)
        Me.cboPersonal.Margin = New System.Windows.Forms.Padding(2)
        Me.cboPersonal.Name = "cboPersonal"
        Me.cboPersonal.Size = New System.Drawing.Size(218, 21)
        Me.cboPersonal.TabIndex = 1000000033
        '
        'cboCuentas
        '
        Me.cboCuentas.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboCuentas.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboCuentas.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCuentas.FormattingEnabled = True
        Me.cboCuentas.Location = New System.Drawing.Point(113, 125)
        Me.cboCuentas.Margin = New System.Windows.Forms.Padding(2)
        Me.cboCuentas.Name = "cboCuentas"
        Me.cboCuentas.Size = New System.Drawing.Size(218, 21)
        Me.cboCuentas.TabIndex = 2
        '
        'txtTipoCambio
        '
        Me.txtTipoCambio.Enabled = False
        Me.txtTipoCambio.Location = New System.Drawing.Point(368, 46)
        Me.txtTipoCambio.Name = "txtTipoCambio"
        Me.txtTipoCambio.Size = New System.Drawing.Size(62, 20)
        Me.txtTipoCambio.TabIndex = 11
        Me.txtTipoCambio.Text = "0"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(340, 49)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(21, 13)
        Me.Label3.TabIndex = 1000000040
        Me.Label3.Text = "TC"
        '
        'TotalCuadroTexto
        '
        Me.TotalCuadroTexto.Enabled = False
        Me.TotalCuadroTexto.EsUnicoCampo = ""
        Me.TotalCuadroTexto.EsUnicoCampoID = ""
        Me.TotalCuadroTexto.EsUnicoID = 0
        Me.TotalCuadroTexto.EsUnicoTabla = ""
        Me.TotalCuadroTexto.Location = New System.Drawing.Point(368, 71)
        Me.TotalCuadroTexto.Margin = New System.Windows.Forms.Padding(2)
        Me.TotalCuadroTexto.Minimo = 0
        Me.TotalCuadroTexto.Modificado = False
        Me.TotalCuadroTexto.Name = "TotalCuadroTexto"
        Me.TotalCuadroTexto.Numerico_EsNumerico = True
        Me.TotalCuadroTexto.Numerico_NumeroDecimales = CType(1, Short)
        Me.TotalCuadroTexto.Numerico_SeparadorMiles = False
        Me.TotalCuadroTexto.Obligatorio = False
        Me.TotalCuadroTexto.ParametroID = 0
        Me.TotalCuadroTexto.Size = New System.Drawing.Size(62, 20)
        Me.TotalCuadroTexto.TabIndex = 12
        Me.TotalCuadroTexto.Text = "0"
        Me.TotalCuadroTexto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TotalCuadroTexto.ValorMaximo = CType(0, Double)
        Me.TotalCuadroTexto.ValorMinimo = CType(0, Double)
        '
        'cboCategoriaGasto
        '
        Me.cboCategoriaGasto.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboCategoriaGasto.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboCategoriaGasto.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCategoriaGasto.FormattingEnabled = True
        Me.cboCategoriaGasto.Location = New System.Drawing.Point(113, 152)
        Me.cboCategoriaGasto.Margin = New System.Windows.Forms.Padding(2)
        Me.cboCategoriaGasto.Name = "cboCategoriaGasto"
        Me.cboCategoriaGasto.Size = New System.Drawing.Size(218, 21)
        Me.cboCategoriaGasto.TabIndex = 3
        '
        'lblGasto
        '
        Me.lblGasto.AutoSize = True
        Me.lblGasto.Location = New System.Drawing.Point(52, 154)
        Me.lblGasto.Name = "lblGasto"
        Me.lblGasto.Size = New System.Drawing.Size(55, 13)
        Me.lblGasto.TabIndex = 1000000043
        Me.lblGasto.Text = "Categoria:"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Label16)
        Me.GroupBox1.Controls.Add(Me.butCargarQR)
        Me.GroupBox1.Controls.Add(Me.txtImporte)
        Me.GroupBox1.Controls.Add(Label14)
        Me.GroupBox1.Controls.Add(Me.txtMontoTotal)
        Me.GroupBox1.Controls.Add(Label13)
        Me.GroupBox1.Controls.Add(Me.ExcentoCuadroDeTexto)
        Me.GroupBox1.Controls.Add(Label12)
        Me.GroupBox1.Controls.Add(Me.ICECuadroDeTexto)
        Me.GroupBox1.Controls.Add(Me.FechaFacturaDateTimePicker)
        Me.GroupBox1.Controls.Add(Label10)
        Me.GroupBox1.Controls.Add(Me.DescuentoCuadroDeTexto)
        Me.GroupBox1.Controls.Add(Label11)
        Me.GroupBox1.Controls.Add(Label7)
        Me.GroupBox1.Controls.Add(Label9)
        Me.GroupBox1.Controls.Add(Me.CodigoCuadroDeTexto)
        Me.GroupBox1.Controls.Add(Label4)
        Me.GroupBox1.Controls.Add(Me.txtNroAutorizacion)
        Me.GroupBox1.Controls.Add(Label5)
        Me.GroupBox1.Controls.Add(Me.NroFacturaCuadroDeTexto)
        Me.GroupBox1.Controls.Add(Label8)
        Me.GroupBox1.Controls.Add(Me.NombreCuadroDeTexto)
        Me.GroupBox1.Controls.Add(Label6)
        Me.GroupBox1.Controls.Add(Me.NitCuadroDeTexto)
        Me.GroupBox1.Location = New System.Drawing.Point(444, 49)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(386, 355)
        Me.GroupBox1.TabIndex = 1000000045
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Visible = False
        '
        'butCargarQR
        '
        Me.butCargarQR.Location = New System.Drawing.Point(291, 317)
        Me.butCargarQR.Name = "butCargarQR"
        Me.butCargarQR.Size = New System.Drawing.Size(89, 32)
        Me.butCargarQR.TabIndex = 1000000065
        Me.butCargarQR.Text = "Cargar QR"
        Me.butCargarQR.UseVisualStyleBackColor = True
        '
        'txtImporte
        '
        Me.txtImporte.EsUnicoCampo = ""
        Me.txtImporte.EsUnicoCampoID = ""
        Me.txtImporte.EsUnicoID = 0
        Me.txtImporte.EsUnicoTabla = ""
        Me.txtImporte.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtImporte.Location = New System.Drawing.Point(123, 266)
        Me.txtImporte.Margin = New System.Windows.Forms.Padding(2)
        Me.txtImporte.Minimo = 0
        Me.txtImporte.Modificado = False
        Me.txtImporte.Name = "txtImporte"
        Me.txtImporte.Numerico_EsNumerico = True
        Me.txtImporte.Numerico_NumeroDecimales = CType(0, Short)
        Me.txtImporte.Numerico_SeparadorMiles = False
        Me.txtImporte.Obligatorio = False
        Me.txtImporte.ParametroID = 0
        Me.txtImporte.Size = New System.Drawing.Size(150, 21)
        Me.txtImporte.TabIndex = 21
        Me.txtImporte.Text = "0"
        Me.txtImporte.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtImporte.ValorMaximo = CType(0, Double)
        Me.txtImporte.ValorMinimo = CType(0, Double)
        '
        'txtMontoTotal
        '
        Me.txtMontoTotal.EsUnicoCampo = ""
        Me.txtMontoTotal.EsUnicoCampoID = ""
        Me.txtMontoTotal.EsUnicoID = 0
        Me.txtMontoTotal.EsUnicoTabla = ""
        Me.txtMontoTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMontoTotal.Location = New System.Drawing.Point(122, 323)
        Me.txtMontoTotal.Margin = New System.Windows.Forms.Padding(2)
        Me.txtMontoTotal.Minimo = 0
        Me.txtMontoTotal.Modificado = False
        Me.txtMontoTotal.Name = "txtMontoTotal"
        Me.txtMontoTotal.Numerico_EsNumerico = True
        Me.txtMontoTotal.Numerico_NumeroDecimales = CType(0, Short)
        Me.txtMontoTotal.Numerico_SeparadorMiles = False
        Me.txtMontoTotal.Obligatorio = False
        Me.txtMontoTotal.ParametroID = 0
        Me.txtMontoTotal.ReadOnly = True
        Me.txtMontoTotal.Size = New System.Drawing.Size(150, 21)
        Me.txtMontoTotal.TabIndex = 23
        Me.txtMontoTotal.Text = "0"
        Me.txtMontoTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtMontoTotal.ValorMaximo = CType(0, Double)
        Me.txtMontoTotal.ValorMinimo = CType(0, Double)
        '
        'ExcentoCuadroDeTexto
        '
        Me.ExcentoCuadroDeTexto.EsUnicoCampo = ""
        Me.ExcentoCuadroDeTexto.EsUnicoCampoID = ""
        Me.ExcentoCuadroDeTexto.EsUnicoID = 0
        Me.ExcentoCuadroDeTexto.EsUnicoTabla = ""
        Me.ExcentoCuadroDeTexto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ExcentoCuadroDeTexto.Location = New System.Drawing.Point(122, 240)
        Me.ExcentoCuadroDeTexto.Margin = New System.Windows.Forms.Padding(2)
        Me.ExcentoCuadroDeTexto.Minimo = 0
        Me.ExcentoCuadroDeTexto.Modificado = False
        Me.ExcentoCuadroDeTexto.Name = "ExcentoCuadroDeTexto"
        Me.ExcentoCuadroDeTexto.Numerico_EsNumerico = True
        Me.ExcentoCuadroDeTexto.Numerico_NumeroDecimales = CType(0, Short)
        Me.ExcentoCuadroDeTexto.Numerico_SeparadorMiles = False
        Me.ExcentoCuadroDeTexto.Obligatorio = False
        Me.ExcentoCuadroDeTexto.ParametroID = 0
        Me.ExcentoCuadroDeTexto.Size = New System.Drawing.Size(150, 21)
        Me.ExcentoCuadroDeTexto.TabIndex = 20
        Me.ExcentoCuadroDeTexto.Text = "0"
        Me.ExcentoCuadroDeTexto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ExcentoCuadroDeTexto.ValorMaximo = CType(0, Double)
        Me.ExcentoCuadroDeTexto.ValorMinimo = CType(0, Double)
        '
        'ICECuadroDeTexto
        '
        Me.ICECuadroDeTexto.EsUnicoCampo = ""
        Me.ICECuadroDeTexto.EsUnicoCampoID = ""
        Me.ICECuadroDeTexto.EsUnicoID = 0
        Me.ICECuadroDeTexto.EsUnicoTabla = ""
        Me.ICECuadroDeTexto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ICECuadroDeTexto.Location = New System.Drawing.Point(122, 215)
        Me.ICECuadroDeTexto.Margin = New System.Windows.Forms.Padding(2)
        Me.ICECuadroDeTexto.Minimo = 0
        Me.ICECuadroDeTexto.Modificado = False
        Me.ICECuadroDeTexto.Name = "ICECuadroDeTexto"
        Me.ICECuadroDeTexto.Numerico_EsNumerico = True
        Me.ICECuadroDeTexto.Numerico_NumeroDecimales = CType(0, Short)
        Me.ICECuadroDeTexto.Numerico_SeparadorMiles = False
        Me.ICECuadroDeTexto.Obligatorio = False
        Me.ICECuadroDeTexto.ParametroID = 0
        Me.ICECuadroDeTexto.Size = New System.Drawing.Size(150, 21)
        Me.ICECuadroDeTexto.TabIndex = 19
        Me.ICECuadroDeTexto.Text = "0"
        Me.ICECuadroDeTexto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ICECuadroDeTexto.ValorMaximo = CType(0, Double)
        Me.ICECuadroDeTexto.ValorMinimo = CType(0, Double)
        '
        'FechaFacturaDateTimePicker
        '
        Me.FechaFacturaDateTimePicker.CustomFormat = "dd/MM/yyyy"
        Me.FechaFacturaDateTimePicker.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FechaFacturaDateTimePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.FechaFacturaDateTimePicker.Location = New System.Drawing.Point(122, 190)
        Me.FechaFacturaDateTimePicker.Name = "FechaFacturaDateTimePicker"
        Me.FechaFacturaDateTimePicker.Size = New System.Drawing.Size(150, 21)
        Me.FechaFacturaDateTimePicker.TabIndex = 18
        '
        'DescuentoCuadroDeTexto
        '
        Me.DescuentoCuadroDeTexto.EsUnicoCampo = ""
        Me.DescuentoCuadroDeTexto.EsUnicoCampoID = ""
        Me.DescuentoCuadroDeTexto.EsUnicoID = 0
        Me.DescuentoCuadroDeTexto.EsUnicoTabla = ""
        Me.DescuentoCuadroDeTexto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DescuentoCuadroDeTexto.Location = New System.Drawing.Point(122, 295)
        Me.DescuentoCuadroDeTexto.Margin = New System.Windows.Forms.Padding(2)
        Me.DescuentoCuadroDeTexto.Minimo = 0
        Me.DescuentoCuadroDeTexto.Modificado = False
        Me.DescuentoCuadroDeTexto.Name = "DescuentoCuadroDeTexto"
        Me.DescuentoCuadroDeTexto.Numerico_EsNumerico = True
        Me.DescuentoCuadroDeTexto.Numerico_NumeroDecimales = CType(0, Short)
        Me.DescuentoCuadroDeTexto.Numerico_SeparadorMiles = False
        Me.DescuentoCuadroDeTexto.Obligatorio = False
        Me.DescuentoCuadroDeTexto.ParametroID = 0
        Me.DescuentoCuadroDeTexto.Size = New System.Drawing.Size(150, 21)
        Me.DescuentoCuadroDeTexto.TabIndex = 22
        Me.DescuentoCuadroDeTexto.Text = "0"
        Me.DescuentoCuadroDeTexto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.DescuentoCuadroDeTexto.ValorMaximo = CType(0, Double)
        Me.DescuentoCuadroDeTexto.ValorMinimo = CType(0, Double)
        '
        'CodigoCuadroDeTexto
        '
        Me.CodigoCuadroDeTexto.EsUnicoCampo = ""
        Me.CodigoCuadroDeTexto.EsUnicoCampoID = ""
        Me.CodigoCuadroDeTexto.EsUnicoID = 0
        Me.CodigoCuadroDeTexto.EsUnicoTabla = ""
        Me.CodigoCuadroDeTexto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CodigoCuadroDeTexto.Location = New System.Drawing.Point(122, 122)
        Me.CodigoCuadroDeTexto.Margin = New System.Windows.Forms.Padding(2)
        Me.CodigoCuadroDeTexto.MaxLength = 80
        Me.CodigoCuadroDeTexto.Minimo = 0
        Me.CodigoCuadroDeTexto.Modificado = False
        Me.CodigoCuadroDeTexto.Multiline = True
        Me.CodigoCuadroDeTexto.Name = "CodigoCuadroDeTexto"
        Me.CodigoCuadroDeTexto.Numerico_EsNumerico = False
        Me.CodigoCuadroDeTexto.Numerico_NumeroDecimales = CType(1, Short)
        Me.CodigoCuadroDeTexto.Numerico_SeparadorMiles = False
        Me.CodigoCuadroDeTexto.Obligatorio = False
        Me.CodigoCuadroDeTexto.ParametroID = 0
        Me.CodigoCuadroDeTexto.Size = New System.Drawing.Size(258, 63)
        Me.CodigoCuadroDeTexto.TabIndex = 17
        Me.CodigoCuadroDeTexto.ValorMaximo = CType(0, Double)
        Me.CodigoCuadroDeTexto.ValorMinimo = CType(0, Double)
        '
        'txtNroAutorizacion
        '
        Me.txtNroAutorizacion.EsUnicoCampo = ""
        Me.txtNroAutorizacion.EsUnicoCampoID = ""
        Me.txtNroAutorizacion.EsUnicoID = 0
        Me.txtNroAutorizacion.EsUnicoTabla = ""
        Me.txtNroAutorizacion.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNroAutorizacion.Location = New System.Drawing.Point(122, 94)
        Me.txtNroAutorizacion.Margin = New System.Windows.Forms.Padding(2)
        Me.txtNroAutorizacion.Minimo = 0
        Me.txtNroAutorizacion.Modificado = False
        Me.txtNroAutorizacion.Name = "txtNroAutorizacion"
        Me.txtNroAutorizacion.Numerico_EsNumerico = True
        Me.txtNroAutorizacion.Numerico_NumeroDecimales = CType(0, Short)
        Me.txtNroAutorizacion.Numerico_SeparadorMiles = False
        Me.txtNroAutorizacion.Obligatorio = False
        Me.txtNroAutorizacion.ParametroID = 0
        Me.txtNroAutorizacion.Size = New System.Drawing.Size(150, 21)
        Me.txtNroAutorizacion.TabIndex = 16
        Me.txtNroAutorizacion.Text = "0"
        Me.txtNroAutorizacion.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtNroAutorizacion.ValorMaximo = CType(0, Double)
        Me.txtNroAutorizacion.ValorMinimo = CType(0, Double)
        '
        'NroFacturaCuadroDeTexto
        '
        Me.NroFacturaCuadroDeTexto.EsUnicoCampo = ""
        Me.NroFacturaCuadroDeTexto.EsUnicoCampoID = ""
        Me.NroFacturaCuadroDeTexto.EsUnicoID = 0
        Me.NroFacturaCuadroDeTexto.EsUnicoTabla = ""
        Me.NroFacturaCuadroDeTexto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NroFacturaCuadroDeTexto.Location = New System.Drawing.Point(122, 67)
        Me.NroFacturaCuadroDeTexto.Margin = New System.Windows.Forms.Padding(2)
        Me.NroFacturaCuadroDeTexto.Minimo = 0
        Me.NroFacturaCuadroDeTexto.Modificado = False
        Me.NroFacturaCuadroDeTexto.Name = "NroFacturaCuadroDeTexto"
        Me.NroFacturaCuadroDeTexto.Numerico_EsNumerico = True
        Me.NroFacturaCuadroDeTexto.Numerico_NumeroDecimales = CType(0, Short)
        Me.NroFacturaCuadroDeTexto.Numerico_SeparadorMiles = False
        Me.NroFacturaCuadroDeTexto.Obligatorio = False
        Me.NroFacturaCuadroDeTexto.ParametroID = 0
        Me.NroFacturaCuadroDeTexto.Size = New System.Drawing.Size(150, 21)
        Me.NroFacturaCuadroDeTexto.TabIndex = 15
        Me.NroFacturaCuadroDeTexto.Text = "0"
        Me.NroFacturaCuadroDeTexto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NroFacturaCuadroDeTexto.ValorMaximo = CType(0, Double)
        Me.NroFacturaCuadroDeTexto.ValorMinimo = CType(0, Double)
        '
        'NombreCuadroDeTexto
        '
        Me.NombreCuadroDeTexto.EsUnicoCampo = ""
        Me.NombreCuadroDeTexto.EsUnicoCampoID = ""
        Me.NombreCuadroDeTexto.EsUnicoID = 0
        Me.NombreCuadroDeTexto.EsUnicoTabla = ""
        Me.NombreCuadroDeTexto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NombreCuadroDeTexto.Location = New System.Drawing.Point(122, 40)
        Me.NombreCuadroDeTexto.Margin = New System.Windows.Forms.Padding(2)
        Me.NombreCuadroDeTexto.Minimo = 0
        Me.NombreCuadroDeTexto.Modificado = False
        Me.NombreCuadroDeTexto.Name = "NombreCuadroDeTexto"
        Me.NombreCuadroDeTexto.Numerico_EsNumerico = False
        Me.NombreCuadroDeTexto.Numerico_NumeroDecimales = CType(1, Short)
        Me.NombreCuadroDeTexto.Numerico_SeparadorMiles = False
        Me.NombreCuadroDeTexto.Obligatorio = False
        Me.NombreCuadroDeTexto.ParametroID = 0
        Me.NombreCuadroDeTexto.Size = New System.Drawing.Size(258, 21)
        Me.NombreCuadroDeTexto.TabIndex = 14
        Me.NombreCuadroDeTexto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NombreCuadroDeTexto.ValorMaximo = CType(0, Double)
        Me.NombreCuadroDeTexto.ValorMinimo = CType(0, Double)
        '
        'NitCuadroDeTexto
        '
        Me.NitCuadroDeTexto.EsUnicoCampo = ""
        Me.NitCuadroDeTexto.EsUnicoCampoID = ""
        Me.NitCuadroDeTexto.EsUnicoID = 0
        Me.NitCuadroDeTexto.EsUnicoTabla = ""
        Me.NitCuadroDeTexto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NitCuadroDeTexto.Location = New System.Drawing.Point(122, 13)
        Me.NitCuadroDeTexto.Margin = New System.Windows.Forms.Padding(2)
        Me.NitCuadroDeTexto.Minimo = 0
        Me.NitCuadroDeTexto.Modificado = False
        Me.NitCuadroDeTexto.Name = "NitCuadroDeTexto"
        Me.NitCuadroDeTexto.Numerico_EsNumerico = True
        Me.NitCuadroDeTexto.Numerico_NumeroDecimales = CType(1, Short)
        Me.NitCuadroDeTexto.Numerico_SeparadorMiles = False
        Me.NitCuadroDeTexto.Obligatorio = False
        Me.NitCuadroDeTexto.ParametroID = 0
        Me.NitCuadroDeTexto.Size = New System.Drawing.Size(137, 21)
        Me.NitCuadroDeTexto.TabIndex = 13
        Me.NitCuadroDeTexto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NitCuadroDeTexto.ValorMaximo = CType(0, Double)
        Me.NitCuadroDeTexto.ValorMinimo = CType(0, Double)
        '
        'cboProveedorId
        '
        Me.cboProveedorId.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboProveedorId.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboProveedorId.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboProveedorId.FormattingEnabled = True
        Me.cboProveedorId.Location = New System.Drawing.Point(113, 99)
        Me.cboProveedorId.Margin = New System.Windows.Forms.Padding(2)
        Me.cboProveedorId.Name = "cboProveedorId"
        Me.cboProveedorId.Size = New System.Drawing.Size(218, 21)
        Me.cboProveedorId.TabIndex = 1
        '
        'BtnBuscar
        '
        Me.BtnBuscar.Image = CType(resources.GetObject("BtnBuscar.Image"), System.Drawing.Image)
        Me.BtnBuscar.Location = New System.Drawing.Point(368, 98)
        Me.BtnBuscar.Name = "BtnBuscar"
        Me.BtnBuscar.Size = New System.Drawing.Size(28, 25)
        Me.BtnBuscar.TabIndex = 1000000112
        Me.BtnBuscar.UseVisualStyleBackColor = True
        '
        'butProveedores
        '
        Me.butProveedores.Image = My.Resources.Resources.Insertar
        Me.butProveedores.Location = New System.Drawing.Point(335, 98)
        Me.butProveedores.Margin = New System.Windows.Forms.Padding(2)
        Me.butProveedores.Name = "butProveedores"
        Me.butProveedores.Size = New System.Drawing.Size(28, 25)
        Me.butProveedores.TabIndex = 1000000111
        Me.butProveedores.UseVisualStyleBackColor = True
        '
        'chbImprimir
        '
        Me.chbImprimir.AutoSize = True
        Me.chbImprimir.Checked = True
        Me.chbImprimir.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chbImprimir.Location = New System.Drawing.Point(113, 47)
        Me.chbImprimir.Name = "chbImprimir"
        Me.chbImprimir.Size = New System.Drawing.Size(61, 17)
        Me.chbImprimir.TabIndex = 1000000113
        Me.chbImprimir.Text = "Imprimir"
        Me.chbImprimir.UseVisualStyleBackColor = True
        '
        'ButImprimir
        '
        Me.ButImprimir.BackgroundImage = CType(resources.GetObject("ButImprimir.BackgroundImage"), System.Drawing.Image)
        Me.ButImprimir.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.ButImprimir.Location = New System.Drawing.Point(70, 2)
        Me.ButImprimir.Name = "ButImprimir"
        Me.ButImprimir.Size = New System.Drawing.Size(41, 36)
        Me.ButImprimir.TabIndex = 1000000114
        Me.ButImprimir.UseVisualStyleBackColor = True
        '
        'frmEntGastos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(434, 431)
        Me.Controls.Add(Me.ButImprimir)
        Me.Controls.Add(Me.chbImprimir)
        Me.Controls.Add(Me.BtnBuscar)
        Me.Controls.Add(Me.butProveedores)
        Me.Controls.Add(Me.cboProveedorId)
        Me.Controls.Add(Label15)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.lblGasto)
        Me.Controls.Add(Me.cboCategoriaGasto)
        Me.Controls.Add(Me.TotalCuadroTexto)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtTipoCambio)
        Me.Controls.Add(Me.cboCuentas)
        Me.Controls.Add(Label2)
        Me.Controls.Add(Label1)
        Me.Controls.Add(Me.cboPersonal)
        Me.Controls.Add(Me.lbBs)
        Me.Controls.Add(Me.LbDol)
        Me.Controls.Add(Me.butTiposGastos)
        Me.Controls.Add(FechaSalidaLabel)
        Me.Controls.Add(Me.FechaSalidaDateTimePicker)
        Me.Controls.Add(FechaProgramadaLabel)
        Me.Controls.Add(Me.FechaProgramadaDateTimePicker)
        Me.Controls.Add(MontoLabel)
        Me.Controls.Add(Me.MontoCuadroDeTexto)
        Me.Controls.Add(RecibiFacturaLabel)
        Me.Controls.Add(Me.RecibiFacturaCheckBox)
        Me.Controls.Add(ObservacionLabel)
        Me.Controls.Add(Me.txtObservacion)
        Me.Controls.Add(TipoGastoIDLabel)
        Me.Controls.Add(Me.cboTipoGastoID)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmEntGastos"
        Me.Controls.SetChildIndex(Me.txtTodoCorrecto, 0)
        Me.Controls.SetChildIndex(Me.cboTipoGastoID, 0)
        Me.Controls.SetChildIndex(TipoGastoIDLabel, 0)
        Me.Controls.SetChildIndex(Me.txtObservacion, 0)
        Me.Controls.SetChildIndex(ObservacionLabel, 0)
        Me.Controls.SetChildIndex(Me.RecibiFacturaCheckBox, 0)
        Me.Controls.SetChildIndex(RecibiFacturaLabel, 0)
        Me.Controls.SetChildIndex(Me.MontoCuadroDeTexto, 0)
        Me.Controls.SetChildIndex(MontoLabel, 0)
        Me.Controls.SetChildIndex(Me.FechaProgramadaDateTimePicker, 0)
        Me.Controls.SetChildIndex(FechaProgramadaLabel, 0)
        Me.Controls.SetChildIndex(Me.FechaSalidaDateTimePicker, 0)
        Me.Controls.SetChildIndex(FechaSalidaLabel, 0)
        Me.Controls.SetChildIndex(Me.butTiposGastos, 0)
        Me.Controls.SetChildIndex(Me.LbDol, 0)
        Me.Controls.SetChildIndex(Me.lbBs, 0)
        Me.Controls.SetChildIndex(Me.cboPersonal, 0)
        Me.Controls.SetChildIndex(Label1, 0)
        Me.Controls.SetChildIndex(Label2, 0)
        Me.Controls.SetChildIndex(Me.cboCuentas, 0)
        Me.Controls.SetChildIndex(Me.txtTipoCambio, 0)
        Me.Controls.SetChildIndex(Me.Label3, 0)
        Me.Controls.SetChildIndex(Me.TotalCuadroTexto, 0)
        Me.Controls.SetChildIndex(Me.cboCategoriaGasto, 0)
        Me.Controls.SetChildIndex(Me.lblGasto, 0)
        Me.Controls.SetChildIndex(Me.GroupBox1, 0)
        Me.Controls.SetChildIndex(Label15, 0)
        Me.Controls.SetChildIndex(Me.cboProveedorId, 0)
        Me.Controls.SetChildIndex(Me.butProveedores, 0)
        Me.Controls.SetChildIndex(Me.BtnBuscar, 0)
        Me.Controls.SetChildIndex(Me.chbImprimir, 0)
        Me.Controls.SetChildIndex(Me.ButImprimir, 0)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents FechaSalidaDateTimePicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents FechaProgramadaDateTimePicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents MontoCuadroDeTexto As ControlConsumo.CuadroDeTexto
    Friend WithEvents RecibiFacturaCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents txtObservacion As ControlConsumo.CuadroDeTexto
    Friend WithEvents cboTipoGastoID As ControlConsumo.ComboSYBEMEX
    Friend WithEvents butTiposGastos As System.Windows.Forms.Button
    Friend WithEvents LbDol As System.Windows.Forms.Label
    Friend WithEvents lbBs As System.Windows.Forms.Label
    Friend WithEvents cboPersonal As ControlConsumo.ComboSYBEMEX
    Friend WithEvents cboCuentas As ControlConsumo.ComboSYBEMEX
    Friend WithEvents txtTipoCambio As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TotalCuadroTexto As ControlConsumo.CuadroDeTexto
    Friend WithEvents cboCategoriaGasto As ControlConsumo.ComboSYBEMEX
    Friend WithEvents lblGasto As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtMontoTotal As ControlConsumo.CuadroDeTexto
    Friend WithEvents ExcentoCuadroDeTexto As ControlConsumo.CuadroDeTexto
    Friend WithEvents ICECuadroDeTexto As ControlConsumo.CuadroDeTexto
    Friend WithEvents FechaFacturaDateTimePicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents DescuentoCuadroDeTexto As ControlConsumo.CuadroDeTexto
    Friend WithEvents CodigoCuadroDeTexto As ControlConsumo.CuadroDeTexto
    Friend WithEvents txtNroAutorizacion As ControlConsumo.CuadroDeTexto
    Friend WithEvents NroFacturaCuadroDeTexto As ControlConsumo.CuadroDeTexto
    Friend WithEvents NombreCuadroDeTexto As ControlConsumo.CuadroDeTexto
    Friend WithEvents NitCuadroDeTexto As ControlConsumo.CuadroDeTexto
    Friend WithEvents txtImporte As ControlConsumo.CuadroDeTexto
    Friend WithEvents cboProveedorId As ControlConsumo.ComboSYBEMEX
    Friend WithEvents BtnBuscar As System.Windows.Forms.Button
    Friend WithEvents butProveedores As System.Windows.Forms.Button
    Friend WithEvents chbImprimir As System.Windows.Forms.CheckBox
    Friend WithEvents butCargarQR As System.Windows.Forms.Button
    Friend WithEvents ButImprimir As System.Windows.Forms.Button
End Class
