<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSinMesa
    Inherits System.Windows.Forms.Form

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
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim BannerTextInfo1 As Syncfusion.Windows.Forms.BannerTextInfo = New Syncfusion.Windows.Forms.BannerTextInfo()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSinMesa))
        Dim BannerTextInfo2 As Syncfusion.Windows.Forms.BannerTextInfo = New Syncfusion.Windows.Forms.BannerTextInfo()
        Dim BannerTextInfo3 As Syncfusion.Windows.Forms.BannerTextInfo = New Syncfusion.Windows.Forms.BannerTextInfo()
        Me.rbPedidoLlevar = New System.Windows.Forms.RadioButton()
        Me.rbEsperandomeMesa = New System.Windows.Forms.RadioButton()
        Me.groupbox22 = New System.Windows.Forms.GroupBox()
        Me.butCorreoHotmail = New System.Windows.Forms.Button()
        Me.butcorreoGmail = New System.Windows.Forms.Button()
        Me.lblDistancia = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtLon = New ControlConsumo.CuadroDeTexto()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtLat = New ControlConsumo.CuadroDeTexto()
        Me.txtGoogleMap = New ControlConsumo.CuadroDeTexto()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.rbMetodoPagoTransferencia = New System.Windows.Forms.RadioButton()
        Me.rbMetodoPagoTarjetero = New System.Windows.Forms.RadioButton()
        Me.rbMetodoPagoEfec = New System.Windows.Forms.RadioButton()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtNotas = New ControlConsumo.CuadroDeTexto()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.cboMotociclista = New ControlConsumo.ComboSYBEMEX()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.cboPedidoNombre = New ControlConsumo.ComboSYBEMEX()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.butDireccion = New System.Windows.Forms.Button()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtDireccion = New ControlConsumo.CuadroDeTexto()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.btnMinuto = New System.Windows.Forms.Button()
        Me.btnHora = New System.Windows.Forms.Button()
        Me.txtMin = New ControlConsumo.CuadroDeTexto()
        Me.txtHrs = New ControlConsumo.CuadroDeTexto()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.btnNit = New System.Windows.Forms.Button()
        Me.btnTelefono = New System.Windows.Forms.Button()
        Me.btnNombreFac = New System.Windows.Forms.Button()
        Me.txtPedidoTelefono = New ControlConsumo.CuadroDeTexto()
        Me.btnNombre = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.txtPedidoNIT = New ControlConsumo.CuadroDeTexto()
        Me.txtPedidoEmail = New ControlConsumo.CuadroDeTexto()
        Me.txtPedidoNombreFactura = New ControlConsumo.CuadroDeTexto()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.btnDescripcion = New System.Windows.Forms.Button()
        Me.btnNombreP = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtDescripcion = New ControlConsumo.CuadroDeTexto()
        Me.txtNombre = New ControlConsumo.CuadroDeTexto()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.butEsperandoCantidad = New System.Windows.Forms.Button()
        Me.butEsperandoNombre = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtEsperandoCantidad = New ControlConsumo.CuadroDeTexto()
        Me.txtEsperandoNombre = New ControlConsumo.CuadroDeTexto()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.rdbMesaAdicionales = New System.Windows.Forms.RadioButton()
        Me.BannerTextProvider1 = New Syncfusion.Windows.Forms.BannerTextProvider(Me.components)
        Me.groupbox22.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'rbPedidoLlevar
        '
        Me.rbPedidoLlevar.AutoSize = True
        Me.rbPedidoLlevar.Checked = True
        Me.rbPedidoLlevar.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbPedidoLlevar.Location = New System.Drawing.Point(63, 17)
        Me.rbPedidoLlevar.Name = "rbPedidoLlevar"
        Me.rbPedidoLlevar.Size = New System.Drawing.Size(152, 24)
        Me.rbPedidoLlevar.TabIndex = 0
        Me.rbPedidoLlevar.TabStop = True
        Me.rbPedidoLlevar.Text = "Pedido para llevar"
        Me.rbPedidoLlevar.UseVisualStyleBackColor = True
        '
        'rbEsperandomeMesa
        '
        Me.rbEsperandomeMesa.AutoSize = True
        Me.rbEsperandomeMesa.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbEsperandomeMesa.Location = New System.Drawing.Point(221, 17)
        Me.rbEsperandomeMesa.Name = "rbEsperandomeMesa"
        Me.rbEsperandomeMesa.Size = New System.Drawing.Size(148, 24)
        Me.rbEsperandomeMesa.TabIndex = 1
        Me.rbEsperandomeMesa.Text = "Esperando mesa"
        Me.rbEsperandomeMesa.UseVisualStyleBackColor = True
        '
        'groupbox22
        '
        Me.groupbox22.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.groupbox22.BackColor = System.Drawing.Color.Transparent
        Me.groupbox22.Controls.Add(Me.butCorreoHotmail)
        Me.groupbox22.Controls.Add(Me.butcorreoGmail)
        Me.groupbox22.Controls.Add(Me.lblDistancia)
        Me.groupbox22.Controls.Add(Me.Label15)
        Me.groupbox22.Controls.Add(Me.txtLon)
        Me.groupbox22.Controls.Add(Me.Label16)
        Me.groupbox22.Controls.Add(Me.txtLat)
        Me.groupbox22.Controls.Add(Me.txtGoogleMap)
        Me.groupbox22.Controls.Add(Me.Label17)
        Me.groupbox22.Controls.Add(Me.rbMetodoPagoTransferencia)
        Me.groupbox22.Controls.Add(Me.rbMetodoPagoTarjetero)
        Me.groupbox22.Controls.Add(Me.rbMetodoPagoEfec)
        Me.groupbox22.Controls.Add(Me.Label14)
        Me.groupbox22.Controls.Add(Me.Button4)
        Me.groupbox22.Controls.Add(Me.Label13)
        Me.groupbox22.Controls.Add(Me.txtNotas)
        Me.groupbox22.Controls.Add(Me.DataGridView1)
        Me.groupbox22.Controls.Add(Me.cboMotociclista)
        Me.groupbox22.Controls.Add(Me.Label12)
        Me.groupbox22.Controls.Add(Me.cboPedidoNombre)
        Me.groupbox22.Controls.Add(Me.Button2)
        Me.groupbox22.Controls.Add(Me.Button3)
        Me.groupbox22.Controls.Add(Me.Button6)
        Me.groupbox22.Controls.Add(Me.butDireccion)
        Me.groupbox22.Controls.Add(Me.Label18)
        Me.groupbox22.Controls.Add(Me.Label11)
        Me.groupbox22.Controls.Add(Me.txtDireccion)
        Me.groupbox22.Controls.Add(Me.Label9)
        Me.groupbox22.Controls.Add(Me.btnMinuto)
        Me.groupbox22.Controls.Add(Me.btnHora)
        Me.groupbox22.Controls.Add(Me.txtMin)
        Me.groupbox22.Controls.Add(Me.txtHrs)
        Me.groupbox22.Controls.Add(Me.Label5)
        Me.groupbox22.Controls.Add(Me.btnNit)
        Me.groupbox22.Controls.Add(Me.btnTelefono)
        Me.groupbox22.Controls.Add(Me.btnNombreFac)
        Me.groupbox22.Controls.Add(Me.txtPedidoTelefono)
        Me.groupbox22.Controls.Add(Me.btnNombre)
        Me.groupbox22.Controls.Add(Me.Label4)
        Me.groupbox22.Controls.Add(Me.Label3)
        Me.groupbox22.Controls.Add(Me.Label2)
        Me.groupbox22.Controls.Add(Me.Label1)
        Me.groupbox22.Controls.Add(Me.DateTimePicker1)
        Me.groupbox22.Controls.Add(Me.txtPedidoNIT)
        Me.groupbox22.Controls.Add(Me.txtPedidoEmail)
        Me.groupbox22.Controls.Add(Me.txtPedidoNombreFactura)
        Me.groupbox22.Location = New System.Drawing.Point(13, 42)
        Me.groupbox22.Name = "groupbox22"
        Me.groupbox22.Size = New System.Drawing.Size(572, 712)
        Me.groupbox22.TabIndex = 1
        Me.groupbox22.TabStop = False
        Me.groupbox22.Text = "Para Llevar"
        '
        'butCorreoHotmail
        '
        Me.butCorreoHotmail.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butCorreoHotmail.Location = New System.Drawing.Point(479, 169)
        Me.butCorreoHotmail.Name = "butCorreoHotmail"
        Me.butCorreoHotmail.Size = New System.Drawing.Size(82, 23)
        Me.butCorreoHotmail.TabIndex = 1000000068
        Me.butCorreoHotmail.Text = "@hotmail.com"
        Me.butCorreoHotmail.UseVisualStyleBackColor = True
        Me.butCorreoHotmail.Visible = False
        '
        'butcorreoGmail
        '
        Me.butcorreoGmail.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butcorreoGmail.Location = New System.Drawing.Point(479, 143)
        Me.butcorreoGmail.Name = "butcorreoGmail"
        Me.butcorreoGmail.Size = New System.Drawing.Size(82, 23)
        Me.butcorreoGmail.TabIndex = 1000000067
        Me.butcorreoGmail.Text = "@gmail.com"
        Me.butcorreoGmail.UseVisualStyleBackColor = True
        Me.butcorreoGmail.Visible = False
        '
        'lblDistancia
        '
        Me.lblDistancia.AutoSize = True
        Me.lblDistancia.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDistancia.ForeColor = System.Drawing.Color.Red
        Me.lblDistancia.Location = New System.Drawing.Point(476, 300)
        Me.lblDistancia.Name = "lblDistancia"
        Me.lblDistancia.Size = New System.Drawing.Size(85, 18)
        Me.lblDistancia.TabIndex = 192
        Me.lblDistancia.Text = "Dist. 0 km"
        Me.lblDistancia.Visible = False
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(283, 297)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(33, 18)
        Me.Label15.TabIndex = 191
        Me.Label15.Text = "Lon"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtLon
        '
        Me.txtLon.EsUnicoCampo = ""
        Me.txtLon.EsUnicoCampoID = ""
        Me.txtLon.EsUnicoID = 0
        Me.txtLon.EsUnicoTabla = ""
        Me.txtLon.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLon.Location = New System.Drawing.Point(320, 294)
        Me.txtLon.MaxLength = 20
        Me.txtLon.Minimo = 0
        Me.txtLon.Modificado = False
        Me.txtLon.Name = "txtLon"
        Me.txtLon.Numerico_EsNumerico = True
        Me.txtLon.Numerico_NumeroDecimales = 4
        Me.txtLon.Numerico_SeparadorMiles = False
        Me.txtLon.Obligatorio = False
        Me.txtLon.ParametroID = 0
        Me.txtLon.Size = New System.Drawing.Size(153, 26)
        Me.txtLon.TabIndex = 190
        Me.txtLon.Text = "0"
        Me.txtLon.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtLon.ValorMaximo = 0R
        Me.txtLon.ValorMinimo = 0R
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(50, 297)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(73, 18)
        Me.Label16.TabIndex = 189
        Me.Label16.Text = "GPS - Lat"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtLat
        '
        Me.txtLat.EsUnicoCampo = ""
        Me.txtLat.EsUnicoCampoID = ""
        Me.txtLat.EsUnicoID = 0
        Me.txtLat.EsUnicoTabla = ""
        Me.txtLat.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLat.Location = New System.Drawing.Point(124, 293)
        Me.txtLat.MaxLength = 20
        Me.txtLat.Minimo = 0
        Me.txtLat.Modificado = False
        Me.txtLat.Name = "txtLat"
        Me.txtLat.Numerico_EsNumerico = True
        Me.txtLat.Numerico_NumeroDecimales = 4
        Me.txtLat.Numerico_SeparadorMiles = False
        Me.txtLat.Obligatorio = False
        Me.txtLat.ParametroID = 0
        Me.txtLat.Size = New System.Drawing.Size(155, 26)
        Me.txtLat.TabIndex = 188
        Me.txtLat.Text = "0"
        Me.txtLat.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtLat.ValorMaximo = 0R
        Me.txtLat.ValorMinimo = 0R
        '
        'txtGoogleMap
        '
        Me.txtGoogleMap.EsUnicoCampo = ""
        Me.txtGoogleMap.EsUnicoCampoID = ""
        Me.txtGoogleMap.EsUnicoID = 0
        Me.txtGoogleMap.EsUnicoTabla = ""
        Me.txtGoogleMap.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGoogleMap.Location = New System.Drawing.Point(123, 258)
        Me.txtGoogleMap.MaxLength = 255
        Me.txtGoogleMap.Minimo = 0
        Me.txtGoogleMap.Modificado = False
        Me.txtGoogleMap.Multiline = True
        Me.txtGoogleMap.Name = "txtGoogleMap"
        Me.txtGoogleMap.Numerico_EsNumerico = False
        Me.txtGoogleMap.Numerico_NumeroDecimales = 0
        Me.txtGoogleMap.Numerico_SeparadorMiles = False
        Me.txtGoogleMap.Obligatorio = False
        Me.txtGoogleMap.ParametroID = 0
        Me.txtGoogleMap.Size = New System.Drawing.Size(350, 31)
        Me.txtGoogleMap.TabIndex = 186
        Me.txtGoogleMap.ValorMaximo = 0R
        Me.txtGoogleMap.ValorMinimo = 0R
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(30, 256)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(90, 36)
        Me.Label17.TabIndex = 187
        Me.Label17.Text = "Link" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Google map"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'rbMetodoPagoTransferencia
        '
        Me.rbMetodoPagoTransferencia.AutoSize = True
        Me.rbMetodoPagoTransferencia.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbMetodoPagoTransferencia.Location = New System.Drawing.Point(313, 326)
        Me.rbMetodoPagoTransferencia.Name = "rbMetodoPagoTransferencia"
        Me.rbMetodoPagoTransferencia.Size = New System.Drawing.Size(124, 24)
        Me.rbMetodoPagoTransferencia.TabIndex = 58
        Me.rbMetodoPagoTransferencia.Text = "Transferencia"
        Me.rbMetodoPagoTransferencia.UseVisualStyleBackColor = True
        '
        'rbMetodoPagoTarjetero
        '
        Me.rbMetodoPagoTarjetero.AutoSize = True
        Me.rbMetodoPagoTarjetero.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbMetodoPagoTarjetero.Location = New System.Drawing.Point(214, 326)
        Me.rbMetodoPagoTarjetero.Name = "rbMetodoPagoTarjetero"
        Me.rbMetodoPagoTarjetero.Size = New System.Drawing.Size(90, 24)
        Me.rbMetodoPagoTarjetero.TabIndex = 57
        Me.rbMetodoPagoTarjetero.Text = "Tarjetero"
        Me.rbMetodoPagoTarjetero.UseVisualStyleBackColor = True
        '
        'rbMetodoPagoEfec
        '
        Me.rbMetodoPagoEfec.AutoSize = True
        Me.rbMetodoPagoEfec.Checked = True
        Me.rbMetodoPagoEfec.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbMetodoPagoEfec.Location = New System.Drawing.Point(123, 326)
        Me.rbMetodoPagoEfec.Name = "rbMetodoPagoEfec"
        Me.rbMetodoPagoEfec.Size = New System.Drawing.Size(84, 24)
        Me.rbMetodoPagoEfec.TabIndex = 56
        Me.rbMetodoPagoEfec.TabStop = True
        Me.rbMetodoPagoEfec.Text = "Efectivo"
        Me.rbMetodoPagoEfec.UseVisualStyleBackColor = True
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(17, 328)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(98, 18)
        Me.Label14.TabIndex = 55
        Me.Label14.Text = "Metodo Pago"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Button4
        '
        Me.Button4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button4.ForeColor = System.Drawing.Color.Black
        Me.Button4.Location = New System.Drawing.Point(479, 457)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(47, 26)
        Me.Button4.TabIndex = 54
        Me.Button4.Text = "..."
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(0, 465)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(119, 18)
        Me.Label13.TabIndex = 53
        Me.Label13.Text = "Notas del pedido"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtNotas
        '
        Me.txtNotas.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtNotas.EsUnicoCampo = ""
        Me.txtNotas.EsUnicoCampoID = ""
        Me.txtNotas.EsUnicoID = 0
        Me.txtNotas.EsUnicoTabla = ""
        Me.txtNotas.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNotas.Location = New System.Drawing.Point(121, 444)
        Me.txtNotas.MaxLength = 250
        Me.txtNotas.Minimo = 0
        Me.txtNotas.Modificado = False
        Me.txtNotas.Multiline = True
        Me.txtNotas.Name = "txtNotas"
        Me.txtNotas.Numerico_EsNumerico = False
        Me.txtNotas.Numerico_NumeroDecimales = 0
        Me.txtNotas.Numerico_SeparadorMiles = False
        Me.txtNotas.Obligatorio = False
        Me.txtNotas.ParametroID = 0
        Me.txtNotas.Size = New System.Drawing.Size(349, 55)
        Me.txtNotas.TabIndex = 52
        Me.txtNotas.ValorMaximo = 0R
        Me.txtNotas.ValorMinimo = 0R
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.LightGray
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.Color.Black
        Me.DataGridView1.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridView1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridView1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.DataGridView1.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Location = New System.Drawing.Point(3, 501)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.DataGridView1.RowHeadersWidth = 15
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle4.NullValue = Nothing
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.Color.Black
        Me.DataGridView1.RowsDefaultCellStyle = DataGridViewCellStyle4
        Me.DataGridView1.RowTemplate.Height = 18
        Me.DataGridView1.Size = New System.Drawing.Size(563, 204)
        Me.DataGridView1.TabIndex = 51
        '
        'cboMotociclista
        '
        Me.cboMotociclista.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboMotociclista.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboMotociclista.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboMotociclista.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMotociclista.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboMotociclista.FormattingEnabled = True
        Me.cboMotociclista.Location = New System.Drawing.Point(120, 355)
        Me.cboMotociclista.MaxLength = 100
        Me.cboMotociclista.Name = "cboMotociclista"
        Me.cboMotociclista.Size = New System.Drawing.Size(349, 28)
        Me.cboMotociclista.TabIndex = 49
        Me.cboMotociclista.Visible = False
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(39, 360)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(77, 18)
        Me.Label12.TabIndex = 50
        Me.Label12.Text = "Repartidor"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.Label12.Visible = False
        '
        'cboPedidoNombre
        '
        Me.cboPedidoNombre.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboPedidoNombre.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboPedidoNombre.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        BannerTextInfo1.Text = "Para quien es el pedido"
        BannerTextInfo1.Visible = True
        Me.BannerTextProvider1.SetBannerText(Me.cboPedidoNombre, BannerTextInfo1)
        Me.cboPedidoNombre.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboPedidoNombre.FormattingEnabled = True
        Me.cboPedidoNombre.Location = New System.Drawing.Point(123, 83)
        Me.cboPedidoNombre.MaxLength = 100
        Me.cboPedidoNombre.Name = "cboPedidoNombre"
        Me.cboPedidoNombre.Size = New System.Drawing.Size(349, 28)
        Me.cboPedidoNombre.TabIndex = 3
        '
        'Button2
        '
        Me.Button2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button2.BackgroundImage = CType(resources.GetObject("Button2.BackgroundImage"), System.Drawing.Image)
        Me.Button2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.ForeColor = System.Drawing.Color.Black
        Me.Button2.Location = New System.Drawing.Point(437, 50)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(30, 26)
        Me.Button2.TabIndex = 47
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button3.BackgroundImage = CType(resources.GetObject("Button3.BackgroundImage"), System.Drawing.Image)
        Me.Button3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.ForeColor = System.Drawing.Color.Black
        Me.Button3.Location = New System.Drawing.Point(436, 19)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(30, 26)
        Me.Button3.TabIndex = 48
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button6.BackgroundImage = CType(resources.GetObject("Button6.BackgroundImage"), System.Drawing.Image)
        Me.Button6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button6.ForeColor = System.Drawing.Color.Black
        Me.Button6.Location = New System.Drawing.Point(535, 81)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(30, 26)
        Me.Button6.TabIndex = 45
        Me.Button6.UseVisualStyleBackColor = True
        '
        'butDireccion
        '
        Me.butDireccion.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butDireccion.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butDireccion.ForeColor = System.Drawing.Color.Black
        Me.butDireccion.Location = New System.Drawing.Point(482, 204)
        Me.butDireccion.Name = "butDireccion"
        Me.butDireccion.Size = New System.Drawing.Size(47, 26)
        Me.butDireccion.TabIndex = 44
        Me.butDireccion.Text = "..."
        Me.butDireccion.UseVisualStyleBackColor = True
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(73, 155)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(45, 18)
        Me.Label18.TabIndex = 43
        Me.Label18.Text = "Email"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(48, 203)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(71, 18)
        Me.Label11.TabIndex = 43
        Me.Label11.Text = "Direccion"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtDireccion
        '
        Me.txtDireccion.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDireccion.EsUnicoCampo = ""
        Me.txtDireccion.EsUnicoCampoID = ""
        Me.txtDireccion.EsUnicoID = 0
        Me.txtDireccion.EsUnicoTabla = ""
        Me.txtDireccion.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDireccion.Location = New System.Drawing.Point(123, 183)
        Me.txtDireccion.MaxLength = 500
        Me.txtDireccion.Minimo = 0
        Me.txtDireccion.Modificado = False
        Me.txtDireccion.Multiline = True
        Me.txtDireccion.Name = "txtDireccion"
        Me.txtDireccion.Numerico_EsNumerico = False
        Me.txtDireccion.Numerico_NumeroDecimales = 0
        Me.txtDireccion.Numerico_SeparadorMiles = False
        Me.txtDireccion.Obligatorio = False
        Me.txtDireccion.ParametroID = 0
        Me.txtDireccion.Size = New System.Drawing.Size(349, 71)
        Me.txtDireccion.TabIndex = 6
        Me.txtDireccion.ValorMaximo = 0R
        Me.txtDireccion.ValorMinimo = 0R
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(357, 392)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(13, 18)
        Me.Label9.TabIndex = 34
        Me.Label9.Text = ":"
        '
        'btnMinuto
        '
        Me.btnMinuto.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMinuto.ForeColor = System.Drawing.Color.Black
        Me.btnMinuto.Location = New System.Drawing.Point(370, 416)
        Me.btnMinuto.Name = "btnMinuto"
        Me.btnMinuto.Size = New System.Drawing.Size(55, 26)
        Me.btnMinuto.TabIndex = 33
        Me.btnMinuto.Text = "..."
        Me.btnMinuto.UseVisualStyleBackColor = True
        '
        'btnHora
        '
        Me.btnHora.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnHora.ForeColor = System.Drawing.Color.Black
        Me.btnHora.Location = New System.Drawing.Point(300, 416)
        Me.btnHora.Name = "btnHora"
        Me.btnHora.Size = New System.Drawing.Size(55, 26)
        Me.btnHora.TabIndex = 32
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
        Me.txtMin.Location = New System.Drawing.Point(370, 388)
        Me.txtMin.Minimo = 0
        Me.txtMin.Modificado = False
        Me.txtMin.Name = "txtMin"
        Me.txtMin.Numerico_EsNumerico = True
        Me.txtMin.Numerico_NumeroDecimales = 0
        Me.txtMin.Numerico_SeparadorMiles = False
        Me.txtMin.Obligatorio = False
        Me.txtMin.ParametroID = 0
        Me.txtMin.ReadOnly = True
        Me.txtMin.Size = New System.Drawing.Size(55, 26)
        Me.txtMin.TabIndex = 9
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
        Me.txtHrs.Location = New System.Drawing.Point(300, 388)
        Me.txtHrs.Minimo = 0
        Me.txtHrs.Modificado = False
        Me.txtHrs.Name = "txtHrs"
        Me.txtHrs.Numerico_EsNumerico = True
        Me.txtHrs.Numerico_NumeroDecimales = 0
        Me.txtHrs.Numerico_SeparadorMiles = False
        Me.txtHrs.Obligatorio = False
        Me.txtHrs.ParametroID = 0
        Me.txtHrs.ReadOnly = True
        Me.txtHrs.Size = New System.Drawing.Size(55, 26)
        Me.txtHrs.TabIndex = 8
        Me.txtHrs.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtHrs.ValorMaximo = 0R
        Me.txtHrs.ValorMinimo = 0R
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(53, 23)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(66, 18)
        Me.Label5.TabIndex = 29
        Me.Label5.Text = "Telefono"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'btnNit
        '
        Me.btnNit.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnNit.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNit.ForeColor = System.Drawing.Color.Black
        Me.btnNit.Location = New System.Drawing.Point(384, 50)
        Me.btnNit.Name = "btnNit"
        Me.btnNit.Size = New System.Drawing.Size(47, 26)
        Me.btnNit.TabIndex = 25
        Me.btnNit.Text = "..."
        Me.btnNit.UseVisualStyleBackColor = True
        '
        'btnTelefono
        '
        Me.btnTelefono.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnTelefono.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTelefono.ForeColor = System.Drawing.Color.Black
        Me.btnTelefono.Location = New System.Drawing.Point(383, 19)
        Me.btnTelefono.Name = "btnTelefono"
        Me.btnTelefono.Size = New System.Drawing.Size(47, 26)
        Me.btnTelefono.TabIndex = 26
        Me.btnTelefono.Text = "..."
        Me.btnTelefono.UseVisualStyleBackColor = True
        '
        'btnNombreFac
        '
        Me.btnNombreFac.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnNombreFac.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNombreFac.ForeColor = System.Drawing.Color.Black
        Me.btnNombreFac.Location = New System.Drawing.Point(482, 115)
        Me.btnNombreFac.Name = "btnNombreFac"
        Me.btnNombreFac.Size = New System.Drawing.Size(47, 26)
        Me.btnNombreFac.TabIndex = 24
        Me.btnNombreFac.Text = "..."
        Me.btnNombreFac.UseVisualStyleBackColor = True
        '
        'txtPedidoTelefono
        '
        Me.txtPedidoTelefono.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        BannerTextInfo2.Text = "De donde llamaron"
        BannerTextInfo2.Visible = True
        Me.BannerTextProvider1.SetBannerText(Me.txtPedidoTelefono, BannerTextInfo2)
        Me.txtPedidoTelefono.EsUnicoCampo = ""
        Me.txtPedidoTelefono.EsUnicoCampoID = ""
        Me.txtPedidoTelefono.EsUnicoID = 0
        Me.txtPedidoTelefono.EsUnicoTabla = ""
        Me.txtPedidoTelefono.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPedidoTelefono.Location = New System.Drawing.Point(123, 19)
        Me.txtPedidoTelefono.MaxLength = 20
        Me.txtPedidoTelefono.Minimo = 0
        Me.txtPedidoTelefono.Modificado = False
        Me.txtPedidoTelefono.Name = "txtPedidoTelefono"
        Me.txtPedidoTelefono.Numerico_EsNumerico = True
        Me.txtPedidoTelefono.Numerico_NumeroDecimales = 0
        Me.txtPedidoTelefono.Numerico_SeparadorMiles = False
        Me.txtPedidoTelefono.Obligatorio = False
        Me.txtPedidoTelefono.ParametroID = 0
        Me.txtPedidoTelefono.Size = New System.Drawing.Size(254, 26)
        Me.txtPedidoTelefono.TabIndex = 1
        Me.txtPedidoTelefono.Text = "0"
        Me.txtPedidoTelefono.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtPedidoTelefono.ValorMaximo = 0R
        Me.txtPedidoTelefono.ValorMinimo = 0R
        '
        'btnNombre
        '
        Me.btnNombre.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnNombre.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNombre.ForeColor = System.Drawing.Color.Black
        Me.btnNombre.Location = New System.Drawing.Point(482, 81)
        Me.btnNombre.Name = "btnNombre"
        Me.btnNombre.Size = New System.Drawing.Size(47, 26)
        Me.btnNombre.TabIndex = 23
        Me.btnNombre.Text = "..."
        Me.btnNombre.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(2, 387)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(114, 36)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Hora que " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "pasara a buscar"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(88, 56)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(31, 18)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "NIT"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(24, 112)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(95, 36)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Nombre para" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "la Factura"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(57, 87)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(62, 18)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Nombre"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Cursor = System.Windows.Forms.Cursors.Default
        Me.DateTimePicker1.CustomFormat = "d/MM/yyyy HH:mm"
        Me.DateTimePicker1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker1.Location = New System.Drawing.Point(120, 389)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(170, 26)
        Me.DateTimePicker1.TabIndex = 7
        Me.DateTimePicker1.Value = New Date(2013, 7, 25, 10, 28, 0, 0)
        '
        'txtPedidoNIT
        '
        Me.txtPedidoNIT.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPedidoNIT.EsUnicoCampo = ""
        Me.txtPedidoNIT.EsUnicoCampoID = ""
        Me.txtPedidoNIT.EsUnicoID = 0
        Me.txtPedidoNIT.EsUnicoTabla = ""
        Me.txtPedidoNIT.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPedidoNIT.Location = New System.Drawing.Point(123, 51)
        Me.txtPedidoNIT.MaxLength = 50
        Me.txtPedidoNIT.Minimo = 0
        Me.txtPedidoNIT.Modificado = False
        Me.txtPedidoNIT.Name = "txtPedidoNIT"
        Me.txtPedidoNIT.Numerico_EsNumerico = True
        Me.txtPedidoNIT.Numerico_NumeroDecimales = 0
        Me.txtPedidoNIT.Numerico_SeparadorMiles = False
        Me.txtPedidoNIT.Obligatorio = False
        Me.txtPedidoNIT.ParametroID = 0
        Me.txtPedidoNIT.Size = New System.Drawing.Size(254, 26)
        Me.txtPedidoNIT.TabIndex = 2
        Me.txtPedidoNIT.Text = "0"
        Me.txtPedidoNIT.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtPedidoNIT.ValorMaximo = 0R
        Me.txtPedidoNIT.ValorMinimo = 0R
        '
        'txtPedidoEmail
        '
        Me.txtPedidoEmail.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPedidoEmail.EsUnicoCampo = ""
        Me.txtPedidoEmail.EsUnicoCampoID = ""
        Me.txtPedidoEmail.EsUnicoID = 0
        Me.txtPedidoEmail.EsUnicoTabla = ""
        Me.txtPedidoEmail.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPedidoEmail.Location = New System.Drawing.Point(123, 149)
        Me.txtPedidoEmail.MaxLength = 200
        Me.txtPedidoEmail.Minimo = 0
        Me.txtPedidoEmail.Modificado = False
        Me.txtPedidoEmail.Name = "txtPedidoEmail"
        Me.txtPedidoEmail.Numerico_EsNumerico = False
        Me.txtPedidoEmail.Numerico_NumeroDecimales = 0
        Me.txtPedidoEmail.Numerico_SeparadorMiles = False
        Me.txtPedidoEmail.Obligatorio = False
        Me.txtPedidoEmail.ParametroID = 0
        Me.txtPedidoEmail.Size = New System.Drawing.Size(349, 26)
        Me.txtPedidoEmail.TabIndex = 5
        Me.txtPedidoEmail.ValorMaximo = 0R
        Me.txtPedidoEmail.ValorMinimo = 0R
        '
        'txtPedidoNombreFactura
        '
        Me.txtPedidoNombreFactura.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        BannerTextInfo3.Visible = True
        Me.BannerTextProvider1.SetBannerText(Me.txtPedidoNombreFactura, BannerTextInfo3)
        Me.txtPedidoNombreFactura.EsUnicoCampo = ""
        Me.txtPedidoNombreFactura.EsUnicoCampoID = ""
        Me.txtPedidoNombreFactura.EsUnicoID = 0
        Me.txtPedidoNombreFactura.EsUnicoTabla = ""
        Me.txtPedidoNombreFactura.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPedidoNombreFactura.Location = New System.Drawing.Point(123, 117)
        Me.txtPedidoNombreFactura.MaxLength = 200
        Me.txtPedidoNombreFactura.Minimo = 0
        Me.txtPedidoNombreFactura.Modificado = False
        Me.txtPedidoNombreFactura.Name = "txtPedidoNombreFactura"
        Me.txtPedidoNombreFactura.Numerico_EsNumerico = False
        Me.txtPedidoNombreFactura.Numerico_NumeroDecimales = 0
        Me.txtPedidoNombreFactura.Numerico_SeparadorMiles = False
        Me.txtPedidoNombreFactura.Obligatorio = False
        Me.txtPedidoNombreFactura.ParametroID = 0
        Me.txtPedidoNombreFactura.Size = New System.Drawing.Size(349, 26)
        Me.txtPedidoNombreFactura.TabIndex = 4
        Me.txtPedidoNombreFactura.ValorMaximo = 0R
        Me.txtPedidoNombreFactura.ValorMinimo = 0R
        '
        'GroupBox4
        '
        Me.GroupBox4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox4.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox4.Controls.Add(Me.btnDescripcion)
        Me.GroupBox4.Controls.Add(Me.btnNombreP)
        Me.GroupBox4.Controls.Add(Me.Label6)
        Me.GroupBox4.Controls.Add(Me.Label7)
        Me.GroupBox4.Controls.Add(Me.txtDescripcion)
        Me.GroupBox4.Controls.Add(Me.txtNombre)
        Me.GroupBox4.Location = New System.Drawing.Point(16, 42)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(572, 248)
        Me.GroupBox4.TabIndex = 8
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Mesas Adicionales"
        '
        'btnDescripcion
        '
        Me.btnDescripcion.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDescripcion.Location = New System.Drawing.Point(504, 108)
        Me.btnDescripcion.Name = "btnDescripcion"
        Me.btnDescripcion.Size = New System.Drawing.Size(49, 28)
        Me.btnDescripcion.TabIndex = 13
        Me.btnDescripcion.Text = "...."
        Me.btnDescripcion.UseVisualStyleBackColor = True
        '
        'btnNombreP
        '
        Me.btnNombreP.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnNombreP.Location = New System.Drawing.Point(504, 49)
        Me.btnNombreP.Name = "btnNombreP"
        Me.btnNombreP.Size = New System.Drawing.Size(49, 26)
        Me.btnNombreP.TabIndex = 12
        Me.btnNombreP.Text = "...."
        Me.btnNombreP.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(13, 89)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(87, 18)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "Descripcion"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(38, 55)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(62, 18)
        Me.Label7.TabIndex = 10
        Me.Label7.Text = "Nombre"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtDescripcion
        '
        Me.txtDescripcion.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDescripcion.EsUnicoCampo = ""
        Me.txtDescripcion.EsUnicoCampoID = ""
        Me.txtDescripcion.EsUnicoID = 0
        Me.txtDescripcion.EsUnicoTabla = ""
        Me.txtDescripcion.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDescripcion.Location = New System.Drawing.Point(106, 90)
        Me.txtDescripcion.Minimo = 0
        Me.txtDescripcion.Modificado = False
        Me.txtDescripcion.Multiline = True
        Me.txtDescripcion.Name = "txtDescripcion"
        Me.txtDescripcion.Numerico_EsNumerico = False
        Me.txtDescripcion.Numerico_NumeroDecimales = 0
        Me.txtDescripcion.Numerico_SeparadorMiles = False
        Me.txtDescripcion.Obligatorio = False
        Me.txtDescripcion.ParametroID = 0
        Me.txtDescripcion.Size = New System.Drawing.Size(391, 70)
        Me.txtDescripcion.TabIndex = 9
        Me.txtDescripcion.ValorMaximo = 0R
        Me.txtDescripcion.ValorMinimo = 0R
        '
        'txtNombre
        '
        Me.txtNombre.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtNombre.EsUnicoCampo = ""
        Me.txtNombre.EsUnicoCampoID = ""
        Me.txtNombre.EsUnicoID = 0
        Me.txtNombre.EsUnicoTabla = ""
        Me.txtNombre.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNombre.Location = New System.Drawing.Point(106, 51)
        Me.txtNombre.Minimo = 0
        Me.txtNombre.Modificado = False
        Me.txtNombre.Name = "txtNombre"
        Me.txtNombre.Numerico_EsNumerico = False
        Me.txtNombre.Numerico_NumeroDecimales = 0
        Me.txtNombre.Numerico_SeparadorMiles = False
        Me.txtNombre.Obligatorio = False
        Me.txtNombre.ParametroID = 0
        Me.txtNombre.Size = New System.Drawing.Size(391, 26)
        Me.txtNombre.TabIndex = 8
        Me.txtNombre.ValorMaximo = 0R
        Me.txtNombre.ValorMinimo = 0R
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.butEsperandoCantidad)
        Me.GroupBox2.Controls.Add(Me.butEsperandoNombre)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.txtEsperandoCantidad)
        Me.GroupBox2.Controls.Add(Me.txtEsperandoNombre)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 42)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(574, 248)
        Me.GroupBox2.TabIndex = 10
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Esperando Mesa"
        '
        'butEsperandoCantidad
        '
        Me.butEsperandoCantidad.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butEsperandoCantidad.ForeColor = System.Drawing.Color.Black
        Me.butEsperandoCantidad.Location = New System.Drawing.Point(204, 91)
        Me.butEsperandoCantidad.Name = "butEsperandoCantidad"
        Me.butEsperandoCantidad.Size = New System.Drawing.Size(47, 26)
        Me.butEsperandoCantidad.TabIndex = 23
        Me.butEsperandoCantidad.Text = "..."
        Me.butEsperandoCantidad.UseVisualStyleBackColor = True
        '
        'butEsperandoNombre
        '
        Me.butEsperandoNombre.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butEsperandoNombre.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butEsperandoNombre.ForeColor = System.Drawing.Color.Black
        Me.butEsperandoNombre.Location = New System.Drawing.Point(508, 47)
        Me.butEsperandoNombre.Name = "butEsperandoNombre"
        Me.butEsperandoNombre.Size = New System.Drawing.Size(46, 26)
        Me.butEsperandoNombre.TabIndex = 22
        Me.butEsperandoNombre.Text = "..."
        Me.butEsperandoNombre.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(44, 86)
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
        Me.txtEsperandoCantidad.Location = New System.Drawing.Point(121, 91)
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
        Me.txtEsperandoNombre.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtEsperandoNombre.EsUnicoCampo = ""
        Me.txtEsperandoNombre.EsUnicoCampoID = ""
        Me.txtEsperandoNombre.EsUnicoID = 0
        Me.txtEsperandoNombre.EsUnicoTabla = ""
        Me.txtEsperandoNombre.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEsperandoNombre.Location = New System.Drawing.Point(120, 48)
        Me.txtEsperandoNombre.Minimo = 0
        Me.txtEsperandoNombre.Modificado = False
        Me.txtEsperandoNombre.Name = "txtEsperandoNombre"
        Me.txtEsperandoNombre.Numerico_EsNumerico = False
        Me.txtEsperandoNombre.Numerico_NumeroDecimales = 0
        Me.txtEsperandoNombre.Numerico_SeparadorMiles = False
        Me.txtEsperandoNombre.Obligatorio = False
        Me.txtEsperandoNombre.ParametroID = 0
        Me.txtEsperandoNombre.Size = New System.Drawing.Size(381, 26)
        Me.txtEsperandoNombre.TabIndex = 0
        Me.txtEsperandoNombre.ValorMaximo = 0R
        Me.txtEsperandoNombre.ValorMinimo = 0R
        '
        'Button5
        '
        Me.Button5.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button5.BackgroundImage = Global.ControlConsumo.My.Resources.Resources.Salir
        Me.Button5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button5.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button5.Location = New System.Drawing.Point(592, 180)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(68, 54)
        Me.Button5.TabIndex = 11
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button1.BackgroundImage = Global.ControlConsumo.My.Resources.Resources.Grabar
        Me.Button1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(591, 85)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(69, 54)
        Me.Button1.TabIndex = 10
        Me.Button1.UseVisualStyleBackColor = True
        '
        'rdbMesaAdicionales
        '
        Me.rdbMesaAdicionales.AutoSize = True
        Me.rdbMesaAdicionales.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdbMesaAdicionales.Location = New System.Drawing.Point(375, 17)
        Me.rdbMesaAdicionales.Name = "rdbMesaAdicionales"
        Me.rdbMesaAdicionales.Size = New System.Drawing.Size(151, 24)
        Me.rdbMesaAdicionales.TabIndex = 105
        Me.rdbMesaAdicionales.Text = "Mesa Adicionales"
        Me.rdbMesaAdicionales.UseVisualStyleBackColor = True
        '
        'frmSinMesa
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(662, 755)
        Me.Controls.Add(Me.rdbMesaAdicionales)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.rbEsperandomeMesa)
        Me.Controls.Add(Me.rbPedidoLlevar)
        Me.Controls.Add(Me.groupbox22)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox4)
        Me.Name = "frmSinMesa"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Sin Mesa"
        Me.groupbox22.ResumeLayout(False)
        Me.groupbox22.PerformLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents rbPedidoLlevar As System.Windows.Forms.RadioButton
    Friend WithEvents rbEsperandomeMesa As System.Windows.Forms.RadioButton
    Friend WithEvents groupbox22 As System.Windows.Forms.GroupBox
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtPedidoTelefono As CuadroDeTexto
    Friend WithEvents txtPedidoNIT As CuadroDeTexto
    Friend WithEvents txtPedidoNombreFactura As CuadroDeTexto
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtEsperandoCantidad As CuadroDeTexto
    Friend WithEvents txtEsperandoNombre As CuadroDeTexto
    Friend WithEvents butEsperandoCantidad As System.Windows.Forms.Button
    Friend WithEvents butEsperandoNombre As System.Windows.Forms.Button
    Friend WithEvents rdbMesaAdicionales As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtDescripcion As CuadroDeTexto
    Friend WithEvents txtNombre As CuadroDeTexto
    Friend WithEvents btnDescripcion As System.Windows.Forms.Button
    Friend WithEvents btnNombreP As System.Windows.Forms.Button
    Friend WithEvents btnTelefono As System.Windows.Forms.Button
    Friend WithEvents btnNit As System.Windows.Forms.Button
    Friend WithEvents btnNombreFac As System.Windows.Forms.Button
    Friend WithEvents btnNombre As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents btnMinuto As System.Windows.Forms.Button
    Friend WithEvents btnHora As System.Windows.Forms.Button
    Friend WithEvents txtMin As CuadroDeTexto
    Friend WithEvents txtHrs As CuadroDeTexto
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents butDireccion As System.Windows.Forms.Button
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtDireccion As CuadroDeTexto
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents cboPedidoNombre As ComboSYBEMEX
    Friend WithEvents cboMotociclista As ComboSYBEMEX
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents BannerTextProvider1 As Syncfusion.Windows.Forms.BannerTextProvider
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtNotas As CuadroDeTexto
    Friend WithEvents rbMetodoPagoTransferencia As System.Windows.Forms.RadioButton
    Friend WithEvents rbMetodoPagoTarjetero As System.Windows.Forms.RadioButton
    Friend WithEvents rbMetodoPagoEfec As System.Windows.Forms.RadioButton
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtLon As CuadroDeTexto
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtLat As CuadroDeTexto
    Friend WithEvents txtGoogleMap As CuadroDeTexto
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents lblDistancia As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtPedidoEmail As CuadroDeTexto
    Friend WithEvents butCorreoHotmail As System.Windows.Forms.Button
    Friend WithEvents butcorreoGmail As System.Windows.Forms.Button
End Class
