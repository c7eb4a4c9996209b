Partial Class frmControlCajaTurnoCiego
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmControlCajaTurnoCiego))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.btnNitinput = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.dtpDesdeDate = New System.Windows.Forms.DateTimePicker()
        Me.lblFecha = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.butAbrirCaja = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.lblObservacionesturno = New System.Windows.Forms.Label()
        Me.butMetergastos = New System.Windows.Forms.Button()
        Me.butClose = New System.Windows.Forms.Button()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.gbDetalleVisible = New System.Windows.Forms.GroupBox()
        Me.lblPropinaTarjeta = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.butAnularFactura = New System.Windows.Forms.Button()
        Me.butCancelarCierre = New System.Windows.Forms.Button()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.lblMensajeOtrasCajas = New System.Windows.Forms.Label()
        Me.lblVoucheTarjeta = New System.Windows.Forms.Label()
        Me.txtOtrasCajasArqueo = New ControlConsumo.CuadroDeTexto()
        Me.txtTotal = New ControlConsumo.CuadroDeTexto()
        Me.D1CuadroDeTexto = New ControlConsumo.CuadroDeTexto()
        Me.D5CuadroDeTexto = New ControlConsumo.CuadroDeTexto()
        Me.txtPropinasTarjeta = New ControlConsumo.CuadroDeTexto()
        Me.txtOtrasCajasDol = New ControlConsumo.CuadroDeTexto()
        Me.txtOtrasCajasBs = New ControlConsumo.CuadroDeTexto()
        Me.txtAnticiposDol = New ControlConsumo.CuadroDeTexto()
        Me.txtCobroAnticiposBs = New ControlConsumo.CuadroDeTexto()
        Me.txtOtrosBs = New ControlConsumo.CuadroDeTexto()
        Me.txtAnticiposBs = New ControlConsumo.CuadroDeTexto()
        Me.txtOtrosDolares = New ControlConsumo.CuadroDeTexto()
        Me.txtVentaBolivianos = New ControlConsumo.CuadroDeTexto()
        Me.txtCompraDolares = New ControlConsumo.CuadroDeTexto()
        Me.txtCobroTarjetas = New ControlConsumo.CuadroDeTexto()
        Me.txtHayestePCDolares = New ControlConsumo.CuadroDeTexto()
        Me.txtGastosDolares = New ControlConsumo.CuadroDeTexto()
        Me.txtCobroEstePcbs = New ControlConsumo.CuadroDeTexto()
        Me.txtHayestePCbs = New ControlConsumo.CuadroDeTexto()
        Me.txtvoucher = New ControlConsumo.CuadroDeTexto()
        Me.txtObservaciones = New ControlConsumo.CuadroDeTexto()
        Me.D100CuadroDeTexto = New ControlConsumo.CuadroDeTexto()
        Me.D50CuadroDeTexto = New ControlConsumo.CuadroDeTexto()
        Me.D20CuadroDeTexto = New ControlConsumo.CuadroDeTexto()
        Me.D10CuadroDeTexto = New ControlConsumo.CuadroDeTexto()
        Me.C10CuadroDeTexto = New ControlConsumo.CuadroDeTexto()
        Me.C20CuadroDeTexto = New ControlConsumo.CuadroDeTexto()
        Me.C50CuadroDeTexto = New ControlConsumo.CuadroDeTexto()
        Me.txtGastosBs = New ControlConsumo.CuadroDeTexto()
        Me.B1CuadroDeTexto = New ControlConsumo.CuadroDeTexto()
        Me.B2CuadroDeTexto = New ControlConsumo.CuadroDeTexto()
        Me.B5CuadroDeTexto = New ControlConsumo.CuadroDeTexto()
        Me.B10CuadroDeTexto = New ControlConsumo.CuadroDeTexto()
        Me.B20CuadroDeTexto = New ControlConsumo.CuadroDeTexto()
        Me.B50CuadroDeTexto = New ControlConsumo.CuadroDeTexto()
        Me.B100CuadroDeTexto = New ControlConsumo.CuadroDeTexto()
        Me.B200CuadroDeTexto = New ControlConsumo.CuadroDeTexto()
        Me.txtTotalDolares = New ControlConsumo.CuadroDeTexto()
        Me.cboNombre = New ControlConsumo.ComboSYBEMEX()
        Me.txtTotalBs = New ControlConsumo.CuadroDeTexto()
        Me.txtTotalUs = New ControlConsumo.CuadroDeTexto()
        Me.GroupBox1.SuspendLayout()
        Me.gbDetalleVisible.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Button1)
        Me.GroupBox1.Controls.Add(Me.btnNitinput)
        Me.GroupBox1.Controls.Add(Me.txtTotalDolares)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.dtpDesdeDate)
        Me.GroupBox1.Controls.Add(Me.lblFecha)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.cboNombre)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.txtTotalBs)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(2, 5)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(2)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(2)
        Me.GroupBox1.Size = New System.Drawing.Size(507, 120)
        Me.GroupBox1.TabIndex = 99999
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Ultimo Control"
        '
        'Button1
        '
        Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.Black
        Me.Button1.Location = New System.Drawing.Point(427, 45)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(58, 26)
        Me.Button1.TabIndex = 1000000057
        Me.Button1.Text = "$Us"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'btnNitinput
        '
        Me.btnNitinput.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnNitinput.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNitinput.ForeColor = System.Drawing.Color.Black
        Me.btnNitinput.Location = New System.Drawing.Point(307, 45)
        Me.btnNitinput.Name = "btnNitinput"
        Me.btnNitinput.Size = New System.Drawing.Size(47, 26)
        Me.btnNitinput.TabIndex = 1000000056
        Me.btnNitinput.Text = "Bs."
        Me.btnNitinput.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(387, 43)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(14, 60)
        Me.Label4.TabIndex = 1000000052
        Me.Label4.Text = "|" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "|" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "|" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'dtpDesdeDate
        '
        Me.dtpDesdeDate.CustomFormat = "dd/MM/yyyy   HH:mm"
        Me.dtpDesdeDate.Enabled = False
        Me.dtpDesdeDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpDesdeDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpDesdeDate.Location = New System.Drawing.Point(81, 75)
        Me.dtpDesdeDate.Name = "dtpDesdeDate"
        Me.dtpDesdeDate.Size = New System.Drawing.Size(186, 26)
        Me.dtpDesdeDate.TabIndex = 3
        '
        'lblFecha
        '
        Me.lblFecha.AutoSize = True
        Me.lblFecha.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFecha.Location = New System.Drawing.Point(22, 76)
        Me.lblFecha.Name = "lblFecha"
        Me.lblFecha.Size = New System.Drawing.Size(54, 20)
        Me.lblFecha.TabIndex = 10
        Me.lblFecha.Text = "Fecha"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(347, 21)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(93, 20)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Monto Total"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(6, 39)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(71, 20)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Personal"
        '
        'butAbrirCaja
        '
        Me.butAbrirCaja.BackgroundImage = CType(resources.GetObject("butAbrirCaja.BackgroundImage"), System.Drawing.Image)
        Me.butAbrirCaja.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.butAbrirCaja.Location = New System.Drawing.Point(398, 583)
        Me.butAbrirCaja.Name = "butAbrirCaja"
        Me.butAbrirCaja.Size = New System.Drawing.Size(53, 64)
        Me.butAbrirCaja.TabIndex = 1000000057
        Me.butAbrirCaja.Text = "Abrir Caja"
        Me.butAbrirCaja.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.butAbrirCaja.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(22, 166)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(110, 20)
        Me.Label3.TabIndex = 1000000059
        Me.Label3.Text = "Billetes 200Bs"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(22, 200)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(110, 20)
        Me.Label5.TabIndex = 1000000061
        Me.Label5.Text = "Billetes 100Bs"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(31, 234)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(101, 20)
        Me.Label6.TabIndex = 1000000063
        Me.Label6.Text = "Billetes 50Bs"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(31, 268)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(101, 20)
        Me.Label7.TabIndex = 1000000065
        Me.Label7.Text = "Billetes 20Bs"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(31, 302)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(101, 20)
        Me.Label8.TabIndex = 1000000067
        Me.Label8.Text = "Billetes 10Bs"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(25, 336)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(107, 20)
        Me.Label9.TabIndex = 1000000069
        Me.Label9.Text = "Monedas 5Bs"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(25, 370)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(107, 20)
        Me.Label10.TabIndex = 1000000071
        Me.Label10.Text = "Monedas 2Bs"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(25, 405)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(107, 20)
        Me.Label11.TabIndex = 1000000073
        Me.Label11.Text = "Monedas 1Bs"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(4, 439)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(128, 20)
        Me.Label12.TabIndex = 1000000075
        Me.Label12.Text = "Monedas 50Ctvs"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(4, 473)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(128, 20)
        Me.Label13.TabIndex = 1000000077
        Me.Label13.Text = "Monedas 20Ctvs"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(4, 507)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(128, 20)
        Me.Label14.TabIndex = 1000000079
        Me.Label14.Text = "Monedas 10Ctvs"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(265, 291)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(111, 20)
        Me.Label15.TabIndex = 1000000087
        Me.Label15.Text = "Billetes 10$Us"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(265, 261)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(111, 20)
        Me.Label16.TabIndex = 1000000085
        Me.Label16.Text = "Billetes 20$Us"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(265, 230)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(111, 20)
        Me.Label17.TabIndex = 1000000083
        Me.Label17.Text = "Billetes 50$Us"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(256, 200)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(120, 20)
        Me.Label18.TabIndex = 1000000081
        Me.Label18.Text = "Billetes 100$Us"
        '
        'lblObservacionesturno
        '
        Me.lblObservacionesturno.AutoSize = True
        Me.lblObservacionesturno.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblObservacionesturno.Location = New System.Drawing.Point(241, 406)
        Me.lblObservacionesturno.Name = "lblObservacionesturno"
        Me.lblObservacionesturno.Size = New System.Drawing.Size(177, 20)
        Me.lblObservacionesturno.TabIndex = 1000000088
        Me.lblObservacionesturno.Text = "Observaciones de turno"
        '
        'butMetergastos
        '
        Me.butMetergastos.Location = New System.Drawing.Point(276, 583)
        Me.butMetergastos.Name = "butMetergastos"
        Me.butMetergastos.Size = New System.Drawing.Size(57, 64)
        Me.butMetergastos.TabIndex = 1000000091
        Me.butMetergastos.Text = "Meter Gastos"
        Me.butMetergastos.UseVisualStyleBackColor = True
        '
        'butClose
        '
        Me.butClose.BackgroundImage = My.Resources.Resources.Grabar
        Me.butClose.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.butClose.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butClose.Location = New System.Drawing.Point(452, 583)
        Me.butClose.Name = "butClose"
        Me.butClose.Size = New System.Drawing.Size(61, 64)
        Me.butClose.TabIndex = 20
        Me.butClose.UseVisualStyleBackColor = True
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(266, 153)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(112, 40)
        Me.Label19.TabIndex = 1000000093
        Me.Label19.Text = "Voucher " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Tarjetas (Bs)"
        '
        'gbDetalleVisible
        '
        Me.gbDetalleVisible.Controls.Add(Me.txtPropinasTarjeta)
        Me.gbDetalleVisible.Controls.Add(Me.lblPropinaTarjeta)
        Me.gbDetalleVisible.Controls.Add(Me.txtOtrasCajasDol)
        Me.gbDetalleVisible.Controls.Add(Me.Label42)
        Me.gbDetalleVisible.Controls.Add(Me.txtOtrasCajasBs)
        Me.gbDetalleVisible.Controls.Add(Me.txtAnticiposDol)
        Me.gbDetalleVisible.Controls.Add(Me.Label20)
        Me.gbDetalleVisible.Controls.Add(Me.Label21)
        Me.gbDetalleVisible.Controls.Add(Me.txtCobroAnticiposBs)
        Me.gbDetalleVisible.Controls.Add(Me.txtOtrosBs)
        Me.gbDetalleVisible.Controls.Add(Me.txtAnticiposBs)
        Me.gbDetalleVisible.Controls.Add(Me.txtOtrosDolares)
        Me.gbDetalleVisible.Controls.Add(Me.Label22)
        Me.gbDetalleVisible.Controls.Add(Me.txtVentaBolivianos)
        Me.gbDetalleVisible.Controls.Add(Me.txtCompraDolares)
        Me.gbDetalleVisible.Controls.Add(Me.Label23)
        Me.gbDetalleVisible.Controls.Add(Me.txtCobroTarjetas)
        Me.gbDetalleVisible.Controls.Add(Me.Label24)
        Me.gbDetalleVisible.Controls.Add(Me.Label25)
        Me.gbDetalleVisible.Controls.Add(Me.txtHayestePCDolares)
        Me.gbDetalleVisible.Controls.Add(Me.txtGastosDolares)
        Me.gbDetalleVisible.Controls.Add(Me.Label26)
        Me.gbDetalleVisible.Controls.Add(Me.Label27)
        Me.gbDetalleVisible.Controls.Add(Me.Label28)
        Me.gbDetalleVisible.Controls.Add(Me.Label29)
        Me.gbDetalleVisible.Controls.Add(Me.txtCobroEstePcbs)
        Me.gbDetalleVisible.Controls.Add(Me.txtHayestePCbs)
        Me.gbDetalleVisible.Controls.Add(Me.Label30)
        Me.gbDetalleVisible.Controls.Add(Me.Label31)
        Me.gbDetalleVisible.Controls.Add(Me.Label32)
        Me.gbDetalleVisible.Location = New System.Drawing.Point(523, 24)
        Me.gbDetalleVisible.Name = "gbDetalleVisible"
        Me.gbDetalleVisible.Size = New System.Drawing.Size(423, 411)
        Me.gbDetalleVisible.TabIndex = 1000000094
        Me.gbDetalleVisible.TabStop = False
        Me.gbDetalleVisible.Text = "En este PC"
        Me.gbDetalleVisible.Visible = False
        '
        'lblPropinaTarjeta
        '
        Me.lblPropinaTarjeta.AutoSize = True
        Me.lblPropinaTarjeta.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPropinaTarjeta.Location = New System.Drawing.Point(51, 380)
        Me.lblPropinaTarjeta.Name = "lblPropinaTarjeta"
        Me.lblPropinaTarjeta.Size = New System.Drawing.Size(150, 20)
        Me.lblPropinaTarjeta.TabIndex = 1000000075
        Me.lblPropinaTarjeta.Text = "Propinas con tarjeta"
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.Location = New System.Drawing.Point(110, 347)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(92, 20)
        Me.Label42.TabIndex = 1000000072
        Me.Label42.Text = "Otras Cajas"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(31, 307)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(159, 20)
        Me.Label20.TabIndex = 1000000059
        Me.Label20.Text = "Cobros con Anticipos"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(44, 81)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(148, 20)
        Me.Label21.TabIndex = 1000000061
        Me.Label21.Text = "Anticipos Recibidos"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(104, 196)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(48, 20)
        Me.Label22.TabIndex = 1000000063
        Me.Label22.Text = "Otros"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(37, 159)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(153, 20)
        Me.Label23.TabIndex = 1000000060
        Me.Label23.Text = "Compra / Venta $Us"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(351, 17)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(38, 20)
        Me.Label24.TabIndex = 1000000057
        Me.Label24.Text = "$Us"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(51, 278)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(139, 20)
        Me.Label25.TabIndex = 1000000058
        Me.Label25.Text = "Cobros con tarjeta"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(231, 18)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(32, 20)
        Me.Label26.TabIndex = 1000000052
        Me.Label26.Text = "Bs."
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(300, 48)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(14, 220)
        Me.Label27.TabIndex = 1000000051
        Me.Label27.Text = "|" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "|" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "|" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "|" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "|" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "|" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "|" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "|" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "|" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "|" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "|"
        '
        'Label28
        '
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(1, 25)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(192, 46)
        Me.Label28.TabIndex = 43
        Me.Label28.Text = "Cobros en efectivo desde el ultimo control"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(58, 246)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(132, 20)
        Me.Label29.TabIndex = 1000000050
        Me.Label29.Text = "Debe haber Total"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(61, 109)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(129, 40)
        Me.Label30.TabIndex = 1000000046
        Me.Label30.Text = "Gastos desde el " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ultimo control "
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.Location = New System.Drawing.Point(323, 218)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(90, 20)
        Me.Label31.TabIndex = 1000000054
        Me.Label31.Text = "_________"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.Location = New System.Drawing.Point(65, 217)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(225, 20)
        Me.Label32.TabIndex = 42
        Me.Label32.Text = "________________________"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.Location = New System.Drawing.Point(233, 537)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(129, 40)
        Me.Label33.TabIndex = 1000000095
        Me.Label33.Text = "Gastos desde el " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ultimo control "
        '
        'butAnularFactura
        '
        Me.butAnularFactura.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.butAnularFactura.Location = New System.Drawing.Point(336, 583)
        Me.butAnularFactura.Name = "butAnularFactura"
        Me.butAnularFactura.Size = New System.Drawing.Size(60, 64)
        Me.butAnularFactura.TabIndex = 1000000096
        Me.butAnularFactura.Text = "Anular Facturas"
        Me.butAnularFactura.UseVisualStyleBackColor = False
        Me.butAnularFactura.Visible = False
        '
        'butCancelarCierre
        '
        Me.butCancelarCierre.Location = New System.Drawing.Point(216, 583)
        Me.butCancelarCierre.Name = "butCancelarCierre"
        Me.butCancelarCierre.Size = New System.Drawing.Size(60, 64)
        Me.butCancelarCierre.TabIndex = 1000000097
        Me.butCancelarCierre.Text = "Cancelar Cierre Turno"
        Me.butCancelarCierre.UseVisualStyleBackColor = True
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.Location = New System.Drawing.Point(270, 321)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(106, 20)
        Me.Label34.TabIndex = 1000000099
        Me.Label34.Text = "Billetes  5$Us"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.Location = New System.Drawing.Point(270, 351)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(106, 20)
        Me.Label35.TabIndex = 1000000101
        Me.Label35.Text = "Billetes  1$Us"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.Location = New System.Drawing.Point(31, 542)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(86, 20)
        Me.Label36.TabIndex = 1000000103
        Me.Label36.Text = "TOTAL Bs."
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.Location = New System.Drawing.Point(124, 517)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(99, 20)
        Me.Label37.TabIndex = 1000000058
        Me.Label37.Text = "__________"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.Location = New System.Drawing.Point(279, 383)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(92, 20)
        Me.Label38.TabIndex = 1000000106
        Me.Label38.Text = "TOTAL $Us"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.Location = New System.Drawing.Point(372, 357)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(99, 20)
        Me.Label39.TabIndex = 1000000104
        Me.Label39.Text = "__________"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.Location = New System.Drawing.Point(241, 483)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(135, 18)
        Me.Label40.TabIndex = 1000000108
        Me.Label40.Text = "Otras Cajas (Bs)"
        Me.Label40.Visible = False
        '
        'lblMensajeOtrasCajas
        '
        Me.lblMensajeOtrasCajas.AutoSize = True
        Me.lblMensajeOtrasCajas.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMensajeOtrasCajas.ForeColor = System.Drawing.Color.Red
        Me.lblMensajeOtrasCajas.Location = New System.Drawing.Point(334, 503)
        Me.lblMensajeOtrasCajas.Name = "lblMensajeOtrasCajas"
        Me.lblMensajeOtrasCajas.Size = New System.Drawing.Size(179, 26)
        Me.lblMensajeOtrasCajas.TabIndex = 1000000109
        Me.lblMensajeOtrasCajas.Text = "*Cuente el monto de todas las cajas " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "que no sean efectivo ni tarjetas"
        Me.lblMensajeOtrasCajas.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblVoucheTarjeta
        '
        Me.lblVoucheTarjeta.AutoSize = True
        Me.lblVoucheTarjeta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVoucheTarjeta.ForeColor = System.Drawing.Color.Red
        Me.lblVoucheTarjeta.Location = New System.Drawing.Point(365, 132)
        Me.lblVoucheTarjeta.Name = "lblVoucheTarjeta"
        Me.lblVoucheTarjeta.Size = New System.Drawing.Size(128, 26)
        Me.lblVoucheTarjeta.TabIndex = 1000000110
        Me.lblVoucheTarjeta.Text = "*sume todos los vouchers" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "incluya propinas"
        Me.lblVoucheTarjeta.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'txtOtrasCajasArqueo
        '
        Me.txtOtrasCajasArqueo.EsUnicoCampo = ""
        Me.txtOtrasCajasArqueo.EsUnicoCampoID = ""
        Me.txtOtrasCajasArqueo.EsUnicoID = 0
        Me.txtOtrasCajasArqueo.EsUnicoTabla = ""
        Me.txtOtrasCajasArqueo.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOtrasCajasArqueo.Location = New System.Drawing.Point(243, 503)
        Me.txtOtrasCajasArqueo.Minimo = 0
        Me.txtOtrasCajasArqueo.Modificado = False
        Me.txtOtrasCajasArqueo.Name = "txtOtrasCajasArqueo"
        Me.txtOtrasCajasArqueo.Numerico_EsNumerico = True
        Me.txtOtrasCajasArqueo.Numerico_NumeroDecimales = 1
        Me.txtOtrasCajasArqueo.Numerico_SeparadorMiles = False
        Me.txtOtrasCajasArqueo.Obligatorio = False
        Me.txtOtrasCajasArqueo.ParametroID = 0
        Me.txtOtrasCajasArqueo.Size = New System.Drawing.Size(90, 26)
        Me.txtOtrasCajasArqueo.TabIndex = 1000000107
        Me.txtOtrasCajasArqueo.Text = "0"
        Me.txtOtrasCajasArqueo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtOtrasCajasArqueo.ValorMaximo = 0R
        Me.txtOtrasCajasArqueo.ValorMinimo = 0R
        Me.txtOtrasCajasArqueo.Visible = False
        '
        'txtTotal
        '
        Me.txtTotal.EsUnicoCampo = ""
        Me.txtTotal.EsUnicoCampoID = ""
        Me.txtTotal.EsUnicoID = 0
        Me.txtTotal.EsUnicoTabla = ""
        Me.txtTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotal.Location = New System.Drawing.Point(133, 539)
        Me.txtTotal.Minimo = 0
        Me.txtTotal.Modificado = False
        Me.txtTotal.Name = "txtTotal"
        Me.txtTotal.Numerico_EsNumerico = True
        Me.txtTotal.Numerico_NumeroDecimales = 0
        Me.txtTotal.Numerico_SeparadorMiles = False
        Me.txtTotal.Obligatorio = True
        Me.txtTotal.ParametroID = 0
        Me.txtTotal.ReadOnly = True
        Me.txtTotal.Size = New System.Drawing.Size(81, 26)
        Me.txtTotal.TabIndex = 1000000102
        Me.txtTotal.Text = "0"
        Me.txtTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtTotal.ValorMaximo = 0R
        Me.txtTotal.ValorMinimo = 0R
        '
        'D1CuadroDeTexto
        '
        Me.D1CuadroDeTexto.EsUnicoCampo = ""
        Me.D1CuadroDeTexto.EsUnicoCampoID = ""
        Me.D1CuadroDeTexto.EsUnicoID = 0
        Me.D1CuadroDeTexto.EsUnicoTabla = ""
        Me.D1CuadroDeTexto.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.D1CuadroDeTexto.Location = New System.Drawing.Point(380, 347)
        Me.D1CuadroDeTexto.Minimo = 0
        Me.D1CuadroDeTexto.Modificado = False
        Me.D1CuadroDeTexto.Name = "D1CuadroDeTexto"
        Me.D1CuadroDeTexto.Numerico_EsNumerico = True
        Me.D1CuadroDeTexto.Numerico_NumeroDecimales = 0
        Me.D1CuadroDeTexto.Numerico_SeparadorMiles = False
        Me.D1CuadroDeTexto.Obligatorio = False
        Me.D1CuadroDeTexto.ParametroID = 0
        Me.D1CuadroDeTexto.Size = New System.Drawing.Size(81, 26)
        Me.D1CuadroDeTexto.TabIndex = 18
        Me.D1CuadroDeTexto.Text = "0"
        Me.D1CuadroDeTexto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.D1CuadroDeTexto.ValorMaximo = 0R
        Me.D1CuadroDeTexto.ValorMinimo = 0R
        '
        'D5CuadroDeTexto
        '
        Me.D5CuadroDeTexto.EsUnicoCampo = ""
        Me.D5CuadroDeTexto.EsUnicoCampoID = ""
        Me.D5CuadroDeTexto.EsUnicoID = 0
        Me.D5CuadroDeTexto.EsUnicoTabla = ""
        Me.D5CuadroDeTexto.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.D5CuadroDeTexto.Location = New System.Drawing.Point(380, 317)
        Me.D5CuadroDeTexto.Minimo = 0
        Me.D5CuadroDeTexto.Modificado = False
        Me.D5CuadroDeTexto.Name = "D5CuadroDeTexto"
        Me.D5CuadroDeTexto.Numerico_EsNumerico = True
        Me.D5CuadroDeTexto.Numerico_NumeroDecimales = 0
        Me.D5CuadroDeTexto.Numerico_SeparadorMiles = False
        Me.D5CuadroDeTexto.Obligatorio = False
        Me.D5CuadroDeTexto.ParametroID = 0
        Me.D5CuadroDeTexto.Size = New System.Drawing.Size(81, 26)
        Me.D5CuadroDeTexto.TabIndex = 17
        Me.D5CuadroDeTexto.Text = "0"
        Me.D5CuadroDeTexto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.D5CuadroDeTexto.ValorMaximo = 0R
        Me.D5CuadroDeTexto.ValorMinimo = 0R
        '
        'txtPropinasTarjeta
        '
        Me.txtPropinasTarjeta.EsUnicoCampo = ""
        Me.txtPropinasTarjeta.EsUnicoCampoID = ""
        Me.txtPropinasTarjeta.EsUnicoID = 0
        Me.txtPropinasTarjeta.EsUnicoTabla = ""
        Me.txtPropinasTarjeta.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPropinasTarjeta.Location = New System.Drawing.Point(208, 377)
        Me.txtPropinasTarjeta.Minimo = 0
        Me.txtPropinasTarjeta.Modificado = False
        Me.txtPropinasTarjeta.Name = "txtPropinasTarjeta"
        Me.txtPropinasTarjeta.Numerico_EsNumerico = True
        Me.txtPropinasTarjeta.Numerico_NumeroDecimales = 1
        Me.txtPropinasTarjeta.Numerico_SeparadorMiles = False
        Me.txtPropinasTarjeta.Obligatorio = True
        Me.txtPropinasTarjeta.ParametroID = 0
        Me.txtPropinasTarjeta.ReadOnly = True
        Me.txtPropinasTarjeta.Size = New System.Drawing.Size(85, 26)
        Me.txtPropinasTarjeta.TabIndex = 1000000076
        Me.txtPropinasTarjeta.Text = "0"
        Me.txtPropinasTarjeta.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtPropinasTarjeta.ValorMaximo = 0R
        Me.txtPropinasTarjeta.ValorMinimo = 0R
        '
        'txtOtrasCajasDol
        '
        Me.txtOtrasCajasDol.EsUnicoCampo = ""
        Me.txtOtrasCajasDol.EsUnicoCampoID = ""
        Me.txtOtrasCajasDol.EsUnicoID = 0
        Me.txtOtrasCajasDol.EsUnicoTabla = ""
        Me.txtOtrasCajasDol.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOtrasCajasDol.Location = New System.Drawing.Point(329, 344)
        Me.txtOtrasCajasDol.Minimo = 0
        Me.txtOtrasCajasDol.Modificado = False
        Me.txtOtrasCajasDol.Name = "txtOtrasCajasDol"
        Me.txtOtrasCajasDol.Numerico_EsNumerico = True
        Me.txtOtrasCajasDol.Numerico_NumeroDecimales = 1
        Me.txtOtrasCajasDol.Numerico_SeparadorMiles = False
        Me.txtOtrasCajasDol.Obligatorio = False
        Me.txtOtrasCajasDol.ParametroID = 0
        Me.txtOtrasCajasDol.ReadOnly = True
        Me.txtOtrasCajasDol.Size = New System.Drawing.Size(85, 26)
        Me.txtOtrasCajasDol.TabIndex = 1000000074
        Me.txtOtrasCajasDol.Text = "0"
        Me.txtOtrasCajasDol.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtOtrasCajasDol.ValorMaximo = 0R
        Me.txtOtrasCajasDol.ValorMinimo = 0R
        '
        'txtOtrasCajasBs
        '
        Me.txtOtrasCajasBs.EsUnicoCampo = ""
        Me.txtOtrasCajasBs.EsUnicoCampoID = ""
        Me.txtOtrasCajasBs.EsUnicoID = 0
        Me.txtOtrasCajasBs.EsUnicoTabla = ""
        Me.txtOtrasCajasBs.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOtrasCajasBs.Location = New System.Drawing.Point(208, 344)
        Me.txtOtrasCajasBs.Minimo = 0
        Me.txtOtrasCajasBs.Modificado = False
        Me.txtOtrasCajasBs.Name = "txtOtrasCajasBs"
        Me.txtOtrasCajasBs.Numerico_EsNumerico = True
        Me.txtOtrasCajasBs.Numerico_NumeroDecimales = 1
        Me.txtOtrasCajasBs.Numerico_SeparadorMiles = False
        Me.txtOtrasCajasBs.Obligatorio = False
        Me.txtOtrasCajasBs.ParametroID = 0
        Me.txtOtrasCajasBs.ReadOnly = True
        Me.txtOtrasCajasBs.Size = New System.Drawing.Size(85, 26)
        Me.txtOtrasCajasBs.TabIndex = 1000000071
        Me.txtOtrasCajasBs.Text = "0"
        Me.txtOtrasCajasBs.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtOtrasCajasBs.ValorMaximo = 0R
        Me.txtOtrasCajasBs.ValorMinimo = 0R
        '
        'txtAnticiposDol
        '
        Me.txtAnticiposDol.EsUnicoCampo = ""
        Me.txtAnticiposDol.EsUnicoCampoID = ""
        Me.txtAnticiposDol.EsUnicoID = 0
        Me.txtAnticiposDol.EsUnicoTabla = ""
        Me.txtAnticiposDol.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAnticiposDol.Location = New System.Drawing.Point(328, 80)
        Me.txtAnticiposDol.Minimo = 0
        Me.txtAnticiposDol.Modificado = False
        Me.txtAnticiposDol.Name = "txtAnticiposDol"
        Me.txtAnticiposDol.Numerico_EsNumerico = True
        Me.txtAnticiposDol.Numerico_NumeroDecimales = 1
        Me.txtAnticiposDol.Numerico_SeparadorMiles = False
        Me.txtAnticiposDol.Obligatorio = False
        Me.txtAnticiposDol.ParametroID = 0
        Me.txtAnticiposDol.ReadOnly = True
        Me.txtAnticiposDol.Size = New System.Drawing.Size(85, 26)
        Me.txtAnticiposDol.TabIndex = 1000000069
        Me.txtAnticiposDol.Text = "0"
        Me.txtAnticiposDol.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtAnticiposDol.ValorMaximo = 0R
        Me.txtAnticiposDol.ValorMinimo = 0R
        '
        'txtCobroAnticiposBs
        '
        Me.txtCobroAnticiposBs.EsUnicoCampo = ""
        Me.txtCobroAnticiposBs.EsUnicoCampoID = ""
        Me.txtCobroAnticiposBs.EsUnicoID = 0
        Me.txtCobroAnticiposBs.EsUnicoTabla = ""
        Me.txtCobroAnticiposBs.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCobroAnticiposBs.Location = New System.Drawing.Point(207, 307)
        Me.txtCobroAnticiposBs.Minimo = 0
        Me.txtCobroAnticiposBs.Modificado = False
        Me.txtCobroAnticiposBs.Name = "txtCobroAnticiposBs"
        Me.txtCobroAnticiposBs.Numerico_EsNumerico = True
        Me.txtCobroAnticiposBs.Numerico_NumeroDecimales = 1
        Me.txtCobroAnticiposBs.Numerico_SeparadorMiles = False
        Me.txtCobroAnticiposBs.Obligatorio = True
        Me.txtCobroAnticiposBs.ParametroID = 0
        Me.txtCobroAnticiposBs.ReadOnly = True
        Me.txtCobroAnticiposBs.Size = New System.Drawing.Size(85, 26)
        Me.txtCobroAnticiposBs.TabIndex = 1000000058
        Me.txtCobroAnticiposBs.Text = "0"
        Me.txtCobroAnticiposBs.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtCobroAnticiposBs.ValorMaximo = 0R
        Me.txtCobroAnticiposBs.ValorMinimo = 0R
        '
        'txtOtrosBs
        '
        Me.txtOtrosBs.EsUnicoCampo = ""
        Me.txtOtrosBs.EsUnicoCampoID = ""
        Me.txtOtrosBs.EsUnicoID = 0
        Me.txtOtrosBs.EsUnicoTabla = ""
        Me.txtOtrosBs.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOtrosBs.Location = New System.Drawing.Point(207, 194)
        Me.txtOtrosBs.Minimo = 0
        Me.txtOtrosBs.Modificado = False
        Me.txtOtrosBs.Name = "txtOtrosBs"
        Me.txtOtrosBs.Numerico_EsNumerico = True
        Me.txtOtrosBs.Numerico_NumeroDecimales = 1
        Me.txtOtrosBs.Numerico_SeparadorMiles = False
        Me.txtOtrosBs.Obligatorio = True
        Me.txtOtrosBs.ParametroID = 0
        Me.txtOtrosBs.ReadOnly = True
        Me.txtOtrosBs.Size = New System.Drawing.Size(85, 26)
        Me.txtOtrosBs.TabIndex = 1000000065
        Me.txtOtrosBs.Text = "0"
        Me.txtOtrosBs.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtOtrosBs.ValorMaximo = 0R
        Me.txtOtrosBs.ValorMinimo = 0R
        '
        'txtAnticiposBs
        '
        Me.txtAnticiposBs.EsUnicoCampo = ""
        Me.txtAnticiposBs.EsUnicoCampoID = ""
        Me.txtAnticiposBs.EsUnicoID = 0
        Me.txtAnticiposBs.EsUnicoTabla = ""
        Me.txtAnticiposBs.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAnticiposBs.Location = New System.Drawing.Point(207, 78)
        Me.txtAnticiposBs.Minimo = 0
        Me.txtAnticiposBs.Modificado = False
        Me.txtAnticiposBs.Name = "txtAnticiposBs"
        Me.txtAnticiposBs.Numerico_EsNumerico = True
        Me.txtAnticiposBs.Numerico_NumeroDecimales = 1
        Me.txtAnticiposBs.Numerico_SeparadorMiles = False
        Me.txtAnticiposBs.Obligatorio = True
        Me.txtAnticiposBs.ParametroID = 0
        Me.txtAnticiposBs.ReadOnly = True
        Me.txtAnticiposBs.Size = New System.Drawing.Size(85, 26)
        Me.txtAnticiposBs.TabIndex = 1000000060
        Me.txtAnticiposBs.Text = "0"
        Me.txtAnticiposBs.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtAnticiposBs.ValorMaximo = 0R
        Me.txtAnticiposBs.ValorMinimo = 0R
        '
        'txtOtrosDolares
        '
        Me.txtOtrosDolares.EsUnicoCampo = ""
        Me.txtOtrosDolares.EsUnicoCampoID = ""
        Me.txtOtrosDolares.EsUnicoID = 0
        Me.txtOtrosDolares.EsUnicoTabla = ""
        Me.txtOtrosDolares.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOtrosDolares.Location = New System.Drawing.Point(329, 193)
        Me.txtOtrosDolares.Minimo = 0
        Me.txtOtrosDolares.Modificado = False
        Me.txtOtrosDolares.Name = "txtOtrosDolares"
        Me.txtOtrosDolares.Numerico_EsNumerico = True
        Me.txtOtrosDolares.Numerico_NumeroDecimales = 1
        Me.txtOtrosDolares.Numerico_SeparadorMiles = False
        Me.txtOtrosDolares.Obligatorio = True
        Me.txtOtrosDolares.ParametroID = 0
        Me.txtOtrosDolares.ReadOnly = True
        Me.txtOtrosDolares.Size = New System.Drawing.Size(85, 26)
        Me.txtOtrosDolares.TabIndex = 1000000064
        Me.txtOtrosDolares.Text = "0"
        Me.txtOtrosDolares.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtOtrosDolares.ValorMaximo = 0R
        Me.txtOtrosDolares.ValorMinimo = 0R
        '
        'txtVentaBolivianos
        '
        Me.txtVentaBolivianos.EsUnicoCampo = ""
        Me.txtVentaBolivianos.EsUnicoCampoID = ""
        Me.txtVentaBolivianos.EsUnicoID = 0
        Me.txtVentaBolivianos.EsUnicoTabla = ""
        Me.txtVentaBolivianos.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVentaBolivianos.Location = New System.Drawing.Point(208, 157)
        Me.txtVentaBolivianos.Minimo = 0
        Me.txtVentaBolivianos.Modificado = False
        Me.txtVentaBolivianos.Name = "txtVentaBolivianos"
        Me.txtVentaBolivianos.Numerico_EsNumerico = True
        Me.txtVentaBolivianos.Numerico_NumeroDecimales = 1
        Me.txtVentaBolivianos.Numerico_SeparadorMiles = False
        Me.txtVentaBolivianos.Obligatorio = True
        Me.txtVentaBolivianos.ParametroID = 0
        Me.txtVentaBolivianos.ReadOnly = True
        Me.txtVentaBolivianos.Size = New System.Drawing.Size(85, 26)
        Me.txtVentaBolivianos.TabIndex = 1000000062
        Me.txtVentaBolivianos.Text = "0"
        Me.txtVentaBolivianos.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtVentaBolivianos.ValorMaximo = 0R
        Me.txtVentaBolivianos.ValorMinimo = 0R
        '
        'txtCompraDolares
        '
        Me.txtCompraDolares.EsUnicoCampo = ""
        Me.txtCompraDolares.EsUnicoCampoID = ""
        Me.txtCompraDolares.EsUnicoID = 0
        Me.txtCompraDolares.EsUnicoTabla = ""
        Me.txtCompraDolares.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCompraDolares.Location = New System.Drawing.Point(330, 156)
        Me.txtCompraDolares.Minimo = 0
        Me.txtCompraDolares.Modificado = False
        Me.txtCompraDolares.Name = "txtCompraDolares"
        Me.txtCompraDolares.Numerico_EsNumerico = True
        Me.txtCompraDolares.Numerico_NumeroDecimales = 1
        Me.txtCompraDolares.Numerico_SeparadorMiles = False
        Me.txtCompraDolares.Obligatorio = True
        Me.txtCompraDolares.ParametroID = 0
        Me.txtCompraDolares.ReadOnly = True
        Me.txtCompraDolares.Size = New System.Drawing.Size(85, 26)
        Me.txtCompraDolares.TabIndex = 1000000061
        Me.txtCompraDolares.Text = "0"
        Me.txtCompraDolares.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtCompraDolares.ValorMaximo = 0R
        Me.txtCompraDolares.ValorMinimo = 0R
        '
        'txtCobroTarjetas
        '
        Me.txtCobroTarjetas.EsUnicoCampo = ""
        Me.txtCobroTarjetas.EsUnicoCampoID = ""
        Me.txtCobroTarjetas.EsUnicoID = 0
        Me.txtCobroTarjetas.EsUnicoTabla = ""
        Me.txtCobroTarjetas.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCobroTarjetas.Location = New System.Drawing.Point(208, 275)
        Me.txtCobroTarjetas.Minimo = 0
        Me.txtCobroTarjetas.Modificado = False
        Me.txtCobroTarjetas.Name = "txtCobroTarjetas"
        Me.txtCobroTarjetas.Numerico_EsNumerico = True
        Me.txtCobroTarjetas.Numerico_NumeroDecimales = 1
        Me.txtCobroTarjetas.Numerico_SeparadorMiles = False
        Me.txtCobroTarjetas.Obligatorio = True
        Me.txtCobroTarjetas.ParametroID = 0
        Me.txtCobroTarjetas.ReadOnly = True
        Me.txtCobroTarjetas.Size = New System.Drawing.Size(85, 26)
        Me.txtCobroTarjetas.TabIndex = 1000000059
        Me.txtCobroTarjetas.Text = "0"
        Me.txtCobroTarjetas.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtCobroTarjetas.ValorMaximo = 0R
        Me.txtCobroTarjetas.ValorMinimo = 0R
        '
        'txtHayestePCDolares
        '
        Me.txtHayestePCDolares.EsUnicoCampo = ""
        Me.txtHayestePCDolares.EsUnicoCampoID = ""
        Me.txtHayestePCDolares.EsUnicoID = 0
        Me.txtHayestePCDolares.EsUnicoTabla = ""
        Me.txtHayestePCDolares.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHayestePCDolares.Location = New System.Drawing.Point(329, 243)
        Me.txtHayestePCDolares.Minimo = 0
        Me.txtHayestePCDolares.Modificado = False
        Me.txtHayestePCDolares.Name = "txtHayestePCDolares"
        Me.txtHayestePCDolares.Numerico_EsNumerico = True
        Me.txtHayestePCDolares.Numerico_NumeroDecimales = 1
        Me.txtHayestePCDolares.Numerico_SeparadorMiles = False
        Me.txtHayestePCDolares.Obligatorio = True
        Me.txtHayestePCDolares.ParametroID = 0
        Me.txtHayestePCDolares.ReadOnly = True
        Me.txtHayestePCDolares.Size = New System.Drawing.Size(85, 26)
        Me.txtHayestePCDolares.TabIndex = 1000000056
        Me.txtHayestePCDolares.Text = "0"
        Me.txtHayestePCDolares.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtHayestePCDolares.ValorMaximo = 0R
        Me.txtHayestePCDolares.ValorMinimo = 0R
        '
        'txtGastosDolares
        '
        Me.txtGastosDolares.EsUnicoCampo = ""
        Me.txtGastosDolares.EsUnicoCampoID = ""
        Me.txtGastosDolares.EsUnicoID = 0
        Me.txtGastosDolares.EsUnicoTabla = ""
        Me.txtGastosDolares.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGastosDolares.Location = New System.Drawing.Point(329, 112)
        Me.txtGastosDolares.Minimo = 0
        Me.txtGastosDolares.Modificado = False
        Me.txtGastosDolares.Name = "txtGastosDolares"
        Me.txtGastosDolares.Numerico_EsNumerico = True
        Me.txtGastosDolares.Numerico_NumeroDecimales = 1
        Me.txtGastosDolares.Numerico_SeparadorMiles = False
        Me.txtGastosDolares.Obligatorio = True
        Me.txtGastosDolares.ParametroID = 0
        Me.txtGastosDolares.ReadOnly = True
        Me.txtGastosDolares.Size = New System.Drawing.Size(85, 26)
        Me.txtGastosDolares.TabIndex = 1000000055
        Me.txtGastosDolares.Text = "0"
        Me.txtGastosDolares.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtGastosDolares.ValorMaximo = 0R
        Me.txtGastosDolares.ValorMinimo = 0R
        '
        'txtCobroEstePcbs
        '
        Me.txtCobroEstePcbs.EsUnicoCampo = ""
        Me.txtCobroEstePcbs.EsUnicoCampoID = ""
        Me.txtCobroEstePcbs.EsUnicoID = 0
        Me.txtCobroEstePcbs.EsUnicoTabla = ""
        Me.txtCobroEstePcbs.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCobroEstePcbs.Location = New System.Drawing.Point(208, 45)
        Me.txtCobroEstePcbs.Minimo = 0
        Me.txtCobroEstePcbs.Modificado = False
        Me.txtCobroEstePcbs.Name = "txtCobroEstePcbs"
        Me.txtCobroEstePcbs.Numerico_EsNumerico = True
        Me.txtCobroEstePcbs.Numerico_NumeroDecimales = 1
        Me.txtCobroEstePcbs.Numerico_SeparadorMiles = False
        Me.txtCobroEstePcbs.Obligatorio = True
        Me.txtCobroEstePcbs.ParametroID = 0
        Me.txtCobroEstePcbs.ReadOnly = True
        Me.txtCobroEstePcbs.Size = New System.Drawing.Size(85, 26)
        Me.txtCobroEstePcbs.TabIndex = 42
        Me.txtCobroEstePcbs.Text = "0"
        Me.txtCobroEstePcbs.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtCobroEstePcbs.ValorMaximo = 0R
        Me.txtCobroEstePcbs.ValorMinimo = 0R
        '
        'txtHayestePCbs
        '
        Me.txtHayestePCbs.EsUnicoCampo = ""
        Me.txtHayestePCbs.EsUnicoCampoID = ""
        Me.txtHayestePCbs.EsUnicoID = 0
        Me.txtHayestePCbs.EsUnicoTabla = ""
        Me.txtHayestePCbs.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHayestePCbs.Location = New System.Drawing.Point(208, 242)
        Me.txtHayestePCbs.Minimo = 0
        Me.txtHayestePCbs.Modificado = False
        Me.txtHayestePCbs.Name = "txtHayestePCbs"
        Me.txtHayestePCbs.Numerico_EsNumerico = True
        Me.txtHayestePCbs.Numerico_NumeroDecimales = 1
        Me.txtHayestePCbs.Numerico_SeparadorMiles = False
        Me.txtHayestePCbs.Obligatorio = True
        Me.txtHayestePCbs.ParametroID = 0
        Me.txtHayestePCbs.ReadOnly = True
        Me.txtHayestePCbs.Size = New System.Drawing.Size(85, 26)
        Me.txtHayestePCbs.TabIndex = 1000000049
        Me.txtHayestePCbs.Text = "0"
        Me.txtHayestePCbs.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtHayestePCbs.ValorMaximo = 0R
        Me.txtHayestePCbs.ValorMinimo = 0R
        '
        'txtvoucher
        '
        Me.txtvoucher.EsUnicoCampo = ""
        Me.txtvoucher.EsUnicoCampoID = ""
        Me.txtvoucher.EsUnicoID = 0
        Me.txtvoucher.EsUnicoTabla = ""
        Me.txtvoucher.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtvoucher.Location = New System.Drawing.Point(380, 161)
        Me.txtvoucher.Minimo = 0
        Me.txtvoucher.Modificado = False
        Me.txtvoucher.Name = "txtvoucher"
        Me.txtvoucher.Numerico_EsNumerico = True
        Me.txtvoucher.Numerico_NumeroDecimales = 1
        Me.txtvoucher.Numerico_SeparadorMiles = False
        Me.txtvoucher.Obligatorio = False
        Me.txtvoucher.ParametroID = 0
        Me.txtvoucher.Size = New System.Drawing.Size(81, 26)
        Me.txtvoucher.TabIndex = 12
        Me.txtvoucher.Text = "0"
        Me.txtvoucher.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtvoucher.ValorMaximo = 0R
        Me.txtvoucher.ValorMinimo = 0R
        '
        'txtObservaciones
        '
        Me.txtObservaciones.EsUnicoCampo = ""
        Me.txtObservaciones.EsUnicoCampoID = ""
        Me.txtObservaciones.EsUnicoID = 0
        Me.txtObservaciones.EsUnicoTabla = ""
        Me.txtObservaciones.Location = New System.Drawing.Point(241, 425)
        Me.txtObservaciones.MaxLength = 500
        Me.txtObservaciones.Minimo = 0
        Me.txtObservaciones.Modificado = False
        Me.txtObservaciones.Multiline = True
        Me.txtObservaciones.Name = "txtObservaciones"
        Me.txtObservaciones.Numerico_EsNumerico = False
        Me.txtObservaciones.Numerico_NumeroDecimales = 0
        Me.txtObservaciones.Numerico_SeparadorMiles = False
        Me.txtObservaciones.Obligatorio = False
        Me.txtObservaciones.ParametroID = 0
        Me.txtObservaciones.Size = New System.Drawing.Size(272, 53)
        Me.txtObservaciones.TabIndex = 19
        Me.txtObservaciones.ValorMaximo = 0R
        Me.txtObservaciones.ValorMinimo = 0R
        '
        'D100CuadroDeTexto
        '
        Me.D100CuadroDeTexto.EsUnicoCampo = ""
        Me.D100CuadroDeTexto.EsUnicoCampoID = ""
        Me.D100CuadroDeTexto.EsUnicoID = 0
        Me.D100CuadroDeTexto.EsUnicoTabla = ""
        Me.D100CuadroDeTexto.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.D100CuadroDeTexto.Location = New System.Drawing.Point(380, 195)
        Me.D100CuadroDeTexto.Minimo = 0
        Me.D100CuadroDeTexto.Modificado = False
        Me.D100CuadroDeTexto.Name = "D100CuadroDeTexto"
        Me.D100CuadroDeTexto.Numerico_EsNumerico = True
        Me.D100CuadroDeTexto.Numerico_NumeroDecimales = 0
        Me.D100CuadroDeTexto.Numerico_SeparadorMiles = False
        Me.D100CuadroDeTexto.Obligatorio = False
        Me.D100CuadroDeTexto.ParametroID = 0
        Me.D100CuadroDeTexto.Size = New System.Drawing.Size(81, 26)
        Me.D100CuadroDeTexto.TabIndex = 13
        Me.D100CuadroDeTexto.Text = "0"
        Me.D100CuadroDeTexto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.D100CuadroDeTexto.ValorMaximo = 0R
        Me.D100CuadroDeTexto.ValorMinimo = 0R
        '
        'D50CuadroDeTexto
        '
        Me.D50CuadroDeTexto.EsUnicoCampo = ""
        Me.D50CuadroDeTexto.EsUnicoCampoID = ""
        Me.D50CuadroDeTexto.EsUnicoID = 0
        Me.D50CuadroDeTexto.EsUnicoTabla = ""
        Me.D50CuadroDeTexto.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.D50CuadroDeTexto.Location = New System.Drawing.Point(380, 225)
        Me.D50CuadroDeTexto.Minimo = 0
        Me.D50CuadroDeTexto.Modificado = False
        Me.D50CuadroDeTexto.Name = "D50CuadroDeTexto"
        Me.D50CuadroDeTexto.Numerico_EsNumerico = True
        Me.D50CuadroDeTexto.Numerico_NumeroDecimales = 0
        Me.D50CuadroDeTexto.Numerico_SeparadorMiles = False
        Me.D50CuadroDeTexto.Obligatorio = False
        Me.D50CuadroDeTexto.ParametroID = 0
        Me.D50CuadroDeTexto.Size = New System.Drawing.Size(81, 26)
        Me.D50CuadroDeTexto.TabIndex = 14
        Me.D50CuadroDeTexto.Text = "0"
        Me.D50CuadroDeTexto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.D50CuadroDeTexto.ValorMaximo = 0R
        Me.D50CuadroDeTexto.ValorMinimo = 0R
        '
        'D20CuadroDeTexto
        '
        Me.D20CuadroDeTexto.EsUnicoCampo = ""
        Me.D20CuadroDeTexto.EsUnicoCampoID = ""
        Me.D20CuadroDeTexto.EsUnicoID = 0
        Me.D20CuadroDeTexto.EsUnicoTabla = ""
        Me.D20CuadroDeTexto.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.D20CuadroDeTexto.Location = New System.Drawing.Point(380, 256)
        Me.D20CuadroDeTexto.Minimo = 0
        Me.D20CuadroDeTexto.Modificado = False
        Me.D20CuadroDeTexto.Name = "D20CuadroDeTexto"
        Me.D20CuadroDeTexto.Numerico_EsNumerico = True
        Me.D20CuadroDeTexto.Numerico_NumeroDecimales = 0
        Me.D20CuadroDeTexto.Numerico_SeparadorMiles = False
        Me.D20CuadroDeTexto.Obligatorio = False
        Me.D20CuadroDeTexto.ParametroID = 0
        Me.D20CuadroDeTexto.Size = New System.Drawing.Size(81, 26)
        Me.D20CuadroDeTexto.TabIndex = 15
        Me.D20CuadroDeTexto.Text = "0"
        Me.D20CuadroDeTexto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.D20CuadroDeTexto.ValorMaximo = 0R
        Me.D20CuadroDeTexto.ValorMinimo = 0R
        '
        'D10CuadroDeTexto
        '
        Me.D10CuadroDeTexto.EsUnicoCampo = ""
        Me.D10CuadroDeTexto.EsUnicoCampoID = ""
        Me.D10CuadroDeTexto.EsUnicoID = 0
        Me.D10CuadroDeTexto.EsUnicoTabla = ""
        Me.D10CuadroDeTexto.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.D10CuadroDeTexto.Location = New System.Drawing.Point(380, 287)
        Me.D10CuadroDeTexto.Minimo = 0
        Me.D10CuadroDeTexto.Modificado = False
        Me.D10CuadroDeTexto.Name = "D10CuadroDeTexto"
        Me.D10CuadroDeTexto.Numerico_EsNumerico = True
        Me.D10CuadroDeTexto.Numerico_NumeroDecimales = 0
        Me.D10CuadroDeTexto.Numerico_SeparadorMiles = False
        Me.D10CuadroDeTexto.Obligatorio = False
        Me.D10CuadroDeTexto.ParametroID = 0
        Me.D10CuadroDeTexto.Size = New System.Drawing.Size(81, 26)
        Me.D10CuadroDeTexto.TabIndex = 16
        Me.D10CuadroDeTexto.Text = "0"
        Me.D10CuadroDeTexto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.D10CuadroDeTexto.ValorMaximo = 0R
        Me.D10CuadroDeTexto.ValorMinimo = 0R
        '
        'C10CuadroDeTexto
        '
        Me.C10CuadroDeTexto.EsUnicoCampo = ""
        Me.C10CuadroDeTexto.EsUnicoCampoID = ""
        Me.C10CuadroDeTexto.EsUnicoID = 0
        Me.C10CuadroDeTexto.EsUnicoTabla = ""
        Me.C10CuadroDeTexto.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C10CuadroDeTexto.Location = New System.Drawing.Point(133, 505)
        Me.C10CuadroDeTexto.Minimo = 0
        Me.C10CuadroDeTexto.Modificado = False
        Me.C10CuadroDeTexto.Name = "C10CuadroDeTexto"
        Me.C10CuadroDeTexto.Numerico_EsNumerico = True
        Me.C10CuadroDeTexto.Numerico_NumeroDecimales = 0
        Me.C10CuadroDeTexto.Numerico_SeparadorMiles = False
        Me.C10CuadroDeTexto.Obligatorio = False
        Me.C10CuadroDeTexto.ParametroID = 0
        Me.C10CuadroDeTexto.Size = New System.Drawing.Size(81, 26)
        Me.C10CuadroDeTexto.TabIndex = 11
        Me.C10CuadroDeTexto.Text = "0"
        Me.C10CuadroDeTexto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C10CuadroDeTexto.ValorMaximo = 0R
        Me.C10CuadroDeTexto.ValorMinimo = 0R
        '
        'C20CuadroDeTexto
        '
        Me.C20CuadroDeTexto.EsUnicoCampo = ""
        Me.C20CuadroDeTexto.EsUnicoCampoID = ""
        Me.C20CuadroDeTexto.EsUnicoID = 0
        Me.C20CuadroDeTexto.EsUnicoTabla = ""
        Me.C20CuadroDeTexto.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C20CuadroDeTexto.Location = New System.Drawing.Point(135, 470)
        Me.C20CuadroDeTexto.Minimo = 0
        Me.C20CuadroDeTexto.Modificado = False
        Me.C20CuadroDeTexto.Name = "C20CuadroDeTexto"
        Me.C20CuadroDeTexto.Numerico_EsNumerico = True
        Me.C20CuadroDeTexto.Numerico_NumeroDecimales = 0
        Me.C20CuadroDeTexto.Numerico_SeparadorMiles = False
        Me.C20CuadroDeTexto.Obligatorio = False
        Me.C20CuadroDeTexto.ParametroID = 0
        Me.C20CuadroDeTexto.Size = New System.Drawing.Size(81, 26)
        Me.C20CuadroDeTexto.TabIndex = 10
        Me.C20CuadroDeTexto.Text = "0"
        Me.C20CuadroDeTexto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C20CuadroDeTexto.ValorMaximo = 0R
        Me.C20CuadroDeTexto.ValorMinimo = 0R
        '
        'C50CuadroDeTexto
        '
        Me.C50CuadroDeTexto.EsUnicoCampo = ""
        Me.C50CuadroDeTexto.EsUnicoCampoID = ""
        Me.C50CuadroDeTexto.EsUnicoID = 0
        Me.C50CuadroDeTexto.EsUnicoTabla = ""
        Me.C50CuadroDeTexto.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C50CuadroDeTexto.Location = New System.Drawing.Point(135, 436)
        Me.C50CuadroDeTexto.Minimo = 0
        Me.C50CuadroDeTexto.Modificado = False
        Me.C50CuadroDeTexto.Name = "C50CuadroDeTexto"
        Me.C50CuadroDeTexto.Numerico_EsNumerico = True
        Me.C50CuadroDeTexto.Numerico_NumeroDecimales = 0
        Me.C50CuadroDeTexto.Numerico_SeparadorMiles = False
        Me.C50CuadroDeTexto.Obligatorio = False
        Me.C50CuadroDeTexto.ParametroID = 0
        Me.C50CuadroDeTexto.Size = New System.Drawing.Size(81, 26)
        Me.C50CuadroDeTexto.TabIndex = 9
        Me.C50CuadroDeTexto.Text = "0"
        Me.C50CuadroDeTexto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C50CuadroDeTexto.ValorMaximo = 0R
        Me.C50CuadroDeTexto.ValorMinimo = 0R
        '
        'txtGastosBs
        '
        Me.txtGastosBs.Enabled = False
        Me.txtGastosBs.EsUnicoCampo = ""
        Me.txtGastosBs.EsUnicoCampoID = ""
        Me.txtGastosBs.EsUnicoID = 0
        Me.txtGastosBs.EsUnicoTabla = ""
        Me.txtGastosBs.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGastosBs.Location = New System.Drawing.Point(365, 544)
        Me.txtGastosBs.Minimo = 0
        Me.txtGastosBs.Modificado = False
        Me.txtGastosBs.Name = "txtGastosBs"
        Me.txtGastosBs.Numerico_EsNumerico = True
        Me.txtGastosBs.Numerico_NumeroDecimales = 1
        Me.txtGastosBs.Numerico_SeparadorMiles = False
        Me.txtGastosBs.Obligatorio = True
        Me.txtGastosBs.ParametroID = 0
        Me.txtGastosBs.ReadOnly = True
        Me.txtGastosBs.Size = New System.Drawing.Size(85, 26)
        Me.txtGastosBs.TabIndex = 1000000045
        Me.txtGastosBs.Text = "0"
        Me.txtGastosBs.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtGastosBs.ValorMaximo = 0R
        Me.txtGastosBs.ValorMinimo = 0R
        '
        'B1CuadroDeTexto
        '
        Me.B1CuadroDeTexto.EsUnicoCampo = ""
        Me.B1CuadroDeTexto.EsUnicoCampoID = ""
        Me.B1CuadroDeTexto.EsUnicoID = 0
        Me.B1CuadroDeTexto.EsUnicoTabla = ""
        Me.B1CuadroDeTexto.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.B1CuadroDeTexto.Location = New System.Drawing.Point(135, 402)
        Me.B1CuadroDeTexto.Minimo = 0
        Me.B1CuadroDeTexto.Modificado = False
        Me.B1CuadroDeTexto.Name = "B1CuadroDeTexto"
        Me.B1CuadroDeTexto.Numerico_EsNumerico = True
        Me.B1CuadroDeTexto.Numerico_NumeroDecimales = 0
        Me.B1CuadroDeTexto.Numerico_SeparadorMiles = False
        Me.B1CuadroDeTexto.Obligatorio = False
        Me.B1CuadroDeTexto.ParametroID = 0
        Me.B1CuadroDeTexto.Size = New System.Drawing.Size(81, 26)
        Me.B1CuadroDeTexto.TabIndex = 8
        Me.B1CuadroDeTexto.Text = "0"
        Me.B1CuadroDeTexto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.B1CuadroDeTexto.ValorMaximo = 0R
        Me.B1CuadroDeTexto.ValorMinimo = 0R
        '
        'B2CuadroDeTexto
        '
        Me.B2CuadroDeTexto.EsUnicoCampo = ""
        Me.B2CuadroDeTexto.EsUnicoCampoID = ""
        Me.B2CuadroDeTexto.EsUnicoID = 0
        Me.B2CuadroDeTexto.EsUnicoTabla = ""
        Me.B2CuadroDeTexto.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.B2CuadroDeTexto.Location = New System.Drawing.Point(135, 367)
        Me.B2CuadroDeTexto.Minimo = 0
        Me.B2CuadroDeTexto.Modificado = False
        Me.B2CuadroDeTexto.Name = "B2CuadroDeTexto"
        Me.B2CuadroDeTexto.Numerico_EsNumerico = True
        Me.B2CuadroDeTexto.Numerico_NumeroDecimales = 0
        Me.B2CuadroDeTexto.Numerico_SeparadorMiles = False
        Me.B2CuadroDeTexto.Obligatorio = False
        Me.B2CuadroDeTexto.ParametroID = 0
        Me.B2CuadroDeTexto.Size = New System.Drawing.Size(81, 26)
        Me.B2CuadroDeTexto.TabIndex = 7
        Me.B2CuadroDeTexto.Text = "0"
        Me.B2CuadroDeTexto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.B2CuadroDeTexto.ValorMaximo = 0R
        Me.B2CuadroDeTexto.ValorMinimo = 0R
        '
        'B5CuadroDeTexto
        '
        Me.B5CuadroDeTexto.EsUnicoCampo = ""
        Me.B5CuadroDeTexto.EsUnicoCampoID = ""
        Me.B5CuadroDeTexto.EsUnicoID = 0
        Me.B5CuadroDeTexto.EsUnicoTabla = ""
        Me.B5CuadroDeTexto.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.B5CuadroDeTexto.Location = New System.Drawing.Point(135, 333)
        Me.B5CuadroDeTexto.Minimo = 0
        Me.B5CuadroDeTexto.Modificado = False
        Me.B5CuadroDeTexto.Name = "B5CuadroDeTexto"
        Me.B5CuadroDeTexto.Numerico_EsNumerico = True
        Me.B5CuadroDeTexto.Numerico_NumeroDecimales = 0
        Me.B5CuadroDeTexto.Numerico_SeparadorMiles = False
        Me.B5CuadroDeTexto.Obligatorio = False
        Me.B5CuadroDeTexto.ParametroID = 0
        Me.B5CuadroDeTexto.Size = New System.Drawing.Size(81, 26)
        Me.B5CuadroDeTexto.TabIndex = 6
        Me.B5CuadroDeTexto.Text = "0"
        Me.B5CuadroDeTexto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.B5CuadroDeTexto.ValorMaximo = 0R
        Me.B5CuadroDeTexto.ValorMinimo = 0R
        '
        'B10CuadroDeTexto
        '
        Me.B10CuadroDeTexto.EsUnicoCampo = ""
        Me.B10CuadroDeTexto.EsUnicoCampoID = ""
        Me.B10CuadroDeTexto.EsUnicoID = 0
        Me.B10CuadroDeTexto.EsUnicoTabla = ""
        Me.B10CuadroDeTexto.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.B10CuadroDeTexto.Location = New System.Drawing.Point(135, 299)
        Me.B10CuadroDeTexto.Minimo = 0
        Me.B10CuadroDeTexto.Modificado = False
        Me.B10CuadroDeTexto.Name = "B10CuadroDeTexto"
        Me.B10CuadroDeTexto.Numerico_EsNumerico = True
        Me.B10CuadroDeTexto.Numerico_NumeroDecimales = 0
        Me.B10CuadroDeTexto.Numerico_SeparadorMiles = False
        Me.B10CuadroDeTexto.Obligatorio = False
        Me.B10CuadroDeTexto.ParametroID = 0
        Me.B10CuadroDeTexto.Size = New System.Drawing.Size(81, 26)
        Me.B10CuadroDeTexto.TabIndex = 5
        Me.B10CuadroDeTexto.Text = "0"
        Me.B10CuadroDeTexto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.B10CuadroDeTexto.ValorMaximo = 0R
        Me.B10CuadroDeTexto.ValorMinimo = 0R
        '
        'B20CuadroDeTexto
        '
        Me.B20CuadroDeTexto.EsUnicoCampo = ""
        Me.B20CuadroDeTexto.EsUnicoCampoID = ""
        Me.B20CuadroDeTexto.EsUnicoID = 0
        Me.B20CuadroDeTexto.EsUnicoTabla = ""
        Me.B20CuadroDeTexto.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.B20CuadroDeTexto.Location = New System.Drawing.Point(135, 265)
        Me.B20CuadroDeTexto.Minimo = 0
        Me.B20CuadroDeTexto.Modificado = False
        Me.B20CuadroDeTexto.Name = "B20CuadroDeTexto"
        Me.B20CuadroDeTexto.Numerico_EsNumerico = True
        Me.B20CuadroDeTexto.Numerico_NumeroDecimales = 0
        Me.B20CuadroDeTexto.Numerico_SeparadorMiles = False
        Me.B20CuadroDeTexto.Obligatorio = False
        Me.B20CuadroDeTexto.ParametroID = 0
        Me.B20CuadroDeTexto.Size = New System.Drawing.Size(81, 26)
        Me.B20CuadroDeTexto.TabIndex = 4
        Me.B20CuadroDeTexto.Text = "0"
        Me.B20CuadroDeTexto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.B20CuadroDeTexto.ValorMaximo = 0R
        Me.B20CuadroDeTexto.ValorMinimo = 0R
        '
        'B50CuadroDeTexto
        '
        Me.B50CuadroDeTexto.EsUnicoCampo = ""
        Me.B50CuadroDeTexto.EsUnicoCampoID = ""
        Me.B50CuadroDeTexto.EsUnicoID = 0
        Me.B50CuadroDeTexto.EsUnicoTabla = ""
        Me.B50CuadroDeTexto.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.B50CuadroDeTexto.Location = New System.Drawing.Point(135, 231)
        Me.B50CuadroDeTexto.Minimo = 0
        Me.B50CuadroDeTexto.Modificado = False
        Me.B50CuadroDeTexto.Name = "B50CuadroDeTexto"
        Me.B50CuadroDeTexto.Numerico_EsNumerico = True
        Me.B50CuadroDeTexto.Numerico_NumeroDecimales = 0
        Me.B50CuadroDeTexto.Numerico_SeparadorMiles = False
        Me.B50CuadroDeTexto.Obligatorio = False
        Me.B50CuadroDeTexto.ParametroID = 0
        Me.B50CuadroDeTexto.Size = New System.Drawing.Size(81, 26)
        Me.B50CuadroDeTexto.TabIndex = 3
        Me.B50CuadroDeTexto.Text = "0"
        Me.B50CuadroDeTexto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.B50CuadroDeTexto.ValorMaximo = 0R
        Me.B50CuadroDeTexto.ValorMinimo = 0R
        '
        'B100CuadroDeTexto
        '
        Me.B100CuadroDeTexto.EsUnicoCampo = ""
        Me.B100CuadroDeTexto.EsUnicoCampoID = ""
        Me.B100CuadroDeTexto.EsUnicoID = 0
        Me.B100CuadroDeTexto.EsUnicoTabla = ""
        Me.B100CuadroDeTexto.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.B100CuadroDeTexto.Location = New System.Drawing.Point(135, 197)
        Me.B100CuadroDeTexto.Minimo = 0
        Me.B100CuadroDeTexto.Modificado = False
        Me.B100CuadroDeTexto.Name = "B100CuadroDeTexto"
        Me.B100CuadroDeTexto.Numerico_EsNumerico = True
        Me.B100CuadroDeTexto.Numerico_NumeroDecimales = 0
        Me.B100CuadroDeTexto.Numerico_SeparadorMiles = False
        Me.B100CuadroDeTexto.Obligatorio = False
        Me.B100CuadroDeTexto.ParametroID = 0
        Me.B100CuadroDeTexto.Size = New System.Drawing.Size(81, 26)
        Me.B100CuadroDeTexto.TabIndex = 2
        Me.B100CuadroDeTexto.Text = "0"
        Me.B100CuadroDeTexto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.B100CuadroDeTexto.ValorMaximo = 0R
        Me.B100CuadroDeTexto.ValorMinimo = 0R
        '
        'B200CuadroDeTexto
        '
        Me.B200CuadroDeTexto.EsUnicoCampo = ""
        Me.B200CuadroDeTexto.EsUnicoCampoID = ""
        Me.B200CuadroDeTexto.EsUnicoID = 0
        Me.B200CuadroDeTexto.EsUnicoTabla = ""
        Me.B200CuadroDeTexto.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.B200CuadroDeTexto.Location = New System.Drawing.Point(135, 163)
        Me.B200CuadroDeTexto.Minimo = 0
        Me.B200CuadroDeTexto.Modificado = False
        Me.B200CuadroDeTexto.Name = "B200CuadroDeTexto"
        Me.B200CuadroDeTexto.Numerico_EsNumerico = True
        Me.B200CuadroDeTexto.Numerico_NumeroDecimales = 0
        Me.B200CuadroDeTexto.Numerico_SeparadorMiles = False
        Me.B200CuadroDeTexto.Obligatorio = False
        Me.B200CuadroDeTexto.ParametroID = 0
        Me.B200CuadroDeTexto.Size = New System.Drawing.Size(81, 26)
        Me.B200CuadroDeTexto.TabIndex = 1
        Me.B200CuadroDeTexto.Text = "0"
        Me.B200CuadroDeTexto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.B200CuadroDeTexto.ValorMaximo = 0R
        Me.B200CuadroDeTexto.ValorMinimo = 0R
        '
        'txtTotalDolares
        '
        Me.txtTotalDolares.Enabled = False
        Me.txtTotalDolares.EsUnicoCampo = ""
        Me.txtTotalDolares.EsUnicoCampoID = ""
        Me.txtTotalDolares.EsUnicoID = 0
        Me.txtTotalDolares.EsUnicoTabla = ""
        Me.txtTotalDolares.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalDolares.Location = New System.Drawing.Point(414, 77)
        Me.txtTotalDolares.Minimo = 0
        Me.txtTotalDolares.Modificado = False
        Me.txtTotalDolares.Name = "txtTotalDolares"
        Me.txtTotalDolares.Numerico_EsNumerico = True
        Me.txtTotalDolares.Numerico_NumeroDecimales = 1
        Me.txtTotalDolares.Numerico_SeparadorMiles = False
        Me.txtTotalDolares.Obligatorio = True
        Me.txtTotalDolares.ParametroID = 0
        Me.txtTotalDolares.ReadOnly = True
        Me.txtTotalDolares.Size = New System.Drawing.Size(85, 26)
        Me.txtTotalDolares.TabIndex = 2
        Me.txtTotalDolares.Text = "0"
        Me.txtTotalDolares.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtTotalDolares.ValorMaximo = 0R
        Me.txtTotalDolares.ValorMinimo = 0R
        '
        'cboNombre
        '
        Me.cboNombre.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboNombre.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboNombre.Enabled = False
        Me.cboNombre.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me.cboNombre.FormattingEnabled = True
        Me.cboNombre.Location = New System.Drawing.Point(81, 35)
        Me.cboNombre.Name = "cboNombre"
        Me.cboNombre.Size = New System.Drawing.Size(192, 28)
        Me.cboNombre.TabIndex = 2
        '
        'txtTotalBs
        '
        Me.txtTotalBs.Enabled = False
        Me.txtTotalBs.EsUnicoCampo = ""
        Me.txtTotalBs.EsUnicoCampoID = ""
        Me.txtTotalBs.EsUnicoID = 0
        Me.txtTotalBs.EsUnicoTabla = ""
        Me.txtTotalBs.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalBs.Location = New System.Drawing.Point(291, 75)
        Me.txtTotalBs.Minimo = 0
        Me.txtTotalBs.Modificado = False
        Me.txtTotalBs.Name = "txtTotalBs"
        Me.txtTotalBs.Numerico_EsNumerico = True
        Me.txtTotalBs.Numerico_NumeroDecimales = 1
        Me.txtTotalBs.Numerico_SeparadorMiles = False
        Me.txtTotalBs.Obligatorio = True
        Me.txtTotalBs.ParametroID = 0
        Me.txtTotalBs.ReadOnly = True
        Me.txtTotalBs.Size = New System.Drawing.Size(81, 26)
        Me.txtTotalBs.TabIndex = 1
        Me.txtTotalBs.Text = "0"
        Me.txtTotalBs.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtTotalBs.ValorMaximo = 0R
        Me.txtTotalBs.ValorMinimo = 0R
        '
        'txtTotalUs
        '
        Me.txtTotalUs.EsUnicoCampo = ""
        Me.txtTotalUs.EsUnicoCampoID = ""
        Me.txtTotalUs.EsUnicoID = 0
        Me.txtTotalUs.EsUnicoTabla = ""
        Me.txtTotalUs.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalUs.Location = New System.Drawing.Point(381, 377)
        Me.txtTotalUs.Minimo = 0
        Me.txtTotalUs.Modificado = False
        Me.txtTotalUs.Name = "txtTotalUs"
        Me.txtTotalUs.Numerico_EsNumerico = True
        Me.txtTotalUs.Numerico_NumeroDecimales = 0
        Me.txtTotalUs.Numerico_SeparadorMiles = False
        Me.txtTotalUs.Obligatorio = True
        Me.txtTotalUs.ParametroID = 0
        Me.txtTotalUs.ReadOnly = True
        Me.txtTotalUs.Size = New System.Drawing.Size(81, 26)
        Me.txtTotalUs.TabIndex = 1000000105
        Me.txtTotalUs.Text = "0"
        Me.txtTotalUs.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtTotalUs.ValorMaximo = 0R
        Me.txtTotalUs.ValorMinimo = 0R
        '
        'frmControlCajaTurnoCiego
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(517, 650)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblVoucheTarjeta)
        Me.Controls.Add(Me.lblMensajeOtrasCajas)
        Me.Controls.Add(Me.Label40)
        Me.Controls.Add(Me.txtOtrasCajasArqueo)
        Me.Controls.Add(Me.Label36)
        Me.Controls.Add(Me.txtTotal)
        Me.Controls.Add(Me.Label35)
        Me.Controls.Add(Me.D1CuadroDeTexto)
        Me.Controls.Add(Me.Label34)
        Me.Controls.Add(Me.D5CuadroDeTexto)
        Me.Controls.Add(Me.butCancelarCierre)
        Me.Controls.Add(Me.butAnularFactura)
        Me.Controls.Add(Me.Label33)
        Me.Controls.Add(Me.gbDetalleVisible)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.txtvoucher)
        Me.Controls.Add(Me.butMetergastos)
        Me.Controls.Add(Me.butClose)
        Me.Controls.Add(Me.txtObservaciones)
        Me.Controls.Add(Me.lblObservacionesturno)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.D100CuadroDeTexto)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.D50CuadroDeTexto)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.D20CuadroDeTexto)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.D10CuadroDeTexto)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.C10CuadroDeTexto)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.C20CuadroDeTexto)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.C50CuadroDeTexto)
        Me.Controls.Add(Me.txtGastosBs)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.B1CuadroDeTexto)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.B2CuadroDeTexto)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.B5CuadroDeTexto)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.B10CuadroDeTexto)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.B20CuadroDeTexto)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.B50CuadroDeTexto)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.B100CuadroDeTexto)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.B200CuadroDeTexto)
        Me.Controls.Add(Me.butAbrirCaja)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label37)
        Me.Controls.Add(Me.Label38)
        Me.Controls.Add(Me.txtTotalUs)
        Me.Controls.Add(Me.Label39)
        Me.Name = "frmControlCajaTurnoCiego"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Control Caja Ciego"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.gbDetalleVisible.ResumeLayout(False)
        Me.gbDetalleVisible.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
