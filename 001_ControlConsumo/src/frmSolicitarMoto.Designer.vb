<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSolicitarMoto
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
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.butEnviar = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.ButtonAdv1 = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtLon = New ControlConsumo.CuadroDeTexto()
        Me.txtLat = New ControlConsumo.CuadroDeTexto()
        Me.txtGoogleMap = New ControlConsumo.CuadroDeTexto()
        Me.txtDireccion = New ControlConsumo.CuadroDeTexto()
        Me.txtMinutos = New ControlConsumo.CuadroDeTexto()
        Me.txtxMontoPEdido = New ControlConsumo.CuadroDeTexto()
        Me.txtMontoDelivery = New ControlConsumo.CuadroDeTexto()
        Me.txtPedidoTelefono = New ControlConsumo.CuadroDeTexto()
        Me.txtPedidoNombre = New ControlConsumo.CuadroDeTexto()
        Me.lblDistancia = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtNIT = New ControlConsumo.CuadroDeTexto()
        Me.txtFactura = New ControlConsumo.CuadroDeTexto()
        Me.gbFactura = New System.Windows.Forms.GroupBox()
        Me.GroupBox1.SuspendLayout()
        Me.gbFactura.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(21, 26)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(71, 36)
        Me.Label4.TabIndex = 46
        Me.Label4.Text = "Direccion" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "escrita"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(40, 64)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(66, 18)
        Me.Label6.TabIndex = 44
        Me.Label6.Text = "Telefono"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(49, 30)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(53, 18)
        Me.Label12.TabIndex = 43
        Me.Label12.Text = "Cliente"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'butEnviar
        '
        Me.butEnviar.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Metro
        Me.butEnviar.BackColor = System.Drawing.Color.FromArgb(CType(CType(22, Byte), Integer), CType(CType(165, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.butEnviar.BeforeTouchSize = New System.Drawing.Size(79, 51)
        Me.butEnviar.BorderStyleAdv = Syncfusion.Windows.Forms.ButtonAdvBorderStyle.RoundedCorners
        Me.butEnviar.ComboEditBackColor = System.Drawing.Color.Silver
        Me.butEnviar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butEnviar.Location = New System.Drawing.Point(128, 394)
        Me.butEnviar.Name = "butEnviar"
        Me.butEnviar.Office2010ColorScheme = Syncfusion.Windows.Forms.Office2010Theme.Blue
        Me.butEnviar.PushButton = True
        Me.butEnviar.Size = New System.Drawing.Size(79, 51)
        Me.butEnviar.TabIndex = 9
        Me.butEnviar.Text = "Pedir"
        Me.butEnviar.ThemeName = "Office2010"
        Me.butEnviar.UseVisualStyle = True
        Me.butEnviar.UseVisualStyleBackColor = True
        '
        'ButtonAdv1
        '
        Me.ButtonAdv1.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Metro
        Me.ButtonAdv1.BackColor = System.Drawing.Color.FromArgb(CType(CType(22, Byte), Integer), CType(CType(165, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.ButtonAdv1.BeforeTouchSize = New System.Drawing.Size(76, 51)
        Me.ButtonAdv1.BorderStyleAdv = Syncfusion.Windows.Forms.ButtonAdvBorderStyle.RoundedCorners
        Me.ButtonAdv1.ComboEditBackColor = System.Drawing.Color.Silver
        Me.ButtonAdv1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonAdv1.Location = New System.Drawing.Point(238, 394)
        Me.ButtonAdv1.Name = "ButtonAdv1"
        Me.ButtonAdv1.Office2010ColorScheme = Syncfusion.Windows.Forms.Office2010Theme.Blue
        Me.ButtonAdv1.PushButton = True
        Me.ButtonAdv1.Size = New System.Drawing.Size(76, 51)
        Me.ButtonAdv1.TabIndex = 10
        Me.ButtonAdv1.Text = "Cancelar"
        Me.ButtonAdv1.ThemeName = "Office2010"
        Me.ButtonAdv1.UseVisualStyle = True
        Me.ButtonAdv1.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(3, 356)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(105, 18)
        Me.Label1.TabIndex = 172
        Me.Label1.Text = "Costo Delivery"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(15, 324)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(91, 18)
        Me.Label2.TabIndex = 174
        Me.Label2.Text = "Total Pedido"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(184, 327)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(30, 18)
        Me.Label3.TabIndex = 175
        Me.Label3.Text = "Bs."
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(184, 357)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(30, 18)
        Me.Label5.TabIndex = 176
        Me.Label5.Text = "Bs."
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(22, 290)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(84, 18)
        Me.Label7.TabIndex = 178
        Me.Label7.Text = "Entregar en"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(184, 291)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(32, 18)
        Me.Label8.TabIndex = 179
        Me.Label8.Text = "min"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(3, 99)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(90, 36)
        Me.Label9.TabIndex = 180
        Me.Label9.Text = "Link" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Google map"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(23, 155)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(73, 18)
        Me.Label10.TabIndex = 183
        Me.Label10.Text = "GPS - Lat"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(239, 155)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(33, 18)
        Me.Label11.TabIndex = 185
        Me.Label11.Text = "Lon"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.txtLon)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.txtLat)
        Me.GroupBox1.Controls.Add(Me.txtGoogleMap)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.txtDireccion)
        Me.GroupBox1.Location = New System.Drawing.Point(14, 90)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(424, 182)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        '
        'txtLon
        '
        Me.txtLon.EsUnicoCampo = ""
        Me.txtLon.EsUnicoCampoID = ""
        Me.txtLon.EsUnicoID = 0
        Me.txtLon.EsUnicoTabla = ""
        Me.txtLon.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLon.Location = New System.Drawing.Point(273, 151)
        Me.txtLon.MaxLength = 20
        Me.txtLon.Minimo = 0
        Me.txtLon.Modificado = False
        Me.txtLon.Name = "txtLon"
        Me.txtLon.Numerico_EsNumerico = True
        Me.txtLon.Numerico_NumeroDecimales = 4
        Me.txtLon.Numerico_SeparadorMiles = False
        Me.txtLon.Obligatorio = False
        Me.txtLon.ParametroID = 0
        Me.txtLon.Size = New System.Drawing.Size(135, 26)
        Me.txtLon.TabIndex = 184
        Me.txtLon.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtLon.ValorMaximo = 0R
        Me.txtLon.ValorMinimo = 0R
        '
        'txtLat
        '
        Me.txtLat.EsUnicoCampo = ""
        Me.txtLat.EsUnicoCampoID = ""
        Me.txtLat.EsUnicoID = 0
        Me.txtLat.EsUnicoTabla = ""
        Me.txtLat.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLat.Location = New System.Drawing.Point(97, 151)
        Me.txtLat.MaxLength = 20
        Me.txtLat.Minimo = 0
        Me.txtLat.Modificado = False
        Me.txtLat.Name = "txtLat"
        Me.txtLat.Numerico_EsNumerico = True
        Me.txtLat.Numerico_NumeroDecimales = 4
        Me.txtLat.Numerico_SeparadorMiles = False
        Me.txtLat.Obligatorio = False
        Me.txtLat.ParametroID = 0
        Me.txtLat.Size = New System.Drawing.Size(135, 26)
        Me.txtLat.TabIndex = 182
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
        Me.txtGoogleMap.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGoogleMap.Location = New System.Drawing.Point(97, 93)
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
        Me.txtGoogleMap.Size = New System.Drawing.Size(310, 56)
        Me.txtGoogleMap.TabIndex = 5
        Me.txtGoogleMap.ValorMaximo = 0R
        Me.txtGoogleMap.ValorMinimo = 0R
        '
        'txtDireccion
        '
        Me.txtDireccion.EsUnicoCampo = ""
        Me.txtDireccion.EsUnicoCampoID = ""
        Me.txtDireccion.EsUnicoID = 0
        Me.txtDireccion.EsUnicoTabla = ""
        Me.txtDireccion.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDireccion.Location = New System.Drawing.Point(97, 13)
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
        Me.txtDireccion.Size = New System.Drawing.Size(310, 73)
        Me.txtDireccion.TabIndex = 4
        Me.txtDireccion.ValorMaximo = 0R
        Me.txtDireccion.ValorMinimo = 0R
        '
        'txtMinutos
        '
        Me.txtMinutos.EsUnicoCampo = ""
        Me.txtMinutos.EsUnicoCampoID = ""
        Me.txtMinutos.EsUnicoID = 0
        Me.txtMinutos.EsUnicoTabla = ""
        Me.txtMinutos.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMinutos.Location = New System.Drawing.Point(110, 287)
        Me.txtMinutos.MaxLength = 20
        Me.txtMinutos.Minimo = 0
        Me.txtMinutos.Modificado = False
        Me.txtMinutos.Name = "txtMinutos"
        Me.txtMinutos.Numerico_EsNumerico = True
        Me.txtMinutos.Numerico_NumeroDecimales = 0
        Me.txtMinutos.Numerico_SeparadorMiles = False
        Me.txtMinutos.Obligatorio = False
        Me.txtMinutos.ParametroID = 0
        Me.txtMinutos.Size = New System.Drawing.Size(69, 26)
        Me.txtMinutos.TabIndex = 6
        Me.txtMinutos.Text = "30"
        Me.txtMinutos.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtMinutos.ValorMaximo = 0R
        Me.txtMinutos.ValorMinimo = 0R
        '
        'txtxMontoPEdido
        '
        Me.txtxMontoPEdido.EsUnicoCampo = ""
        Me.txtxMontoPEdido.EsUnicoCampoID = ""
        Me.txtxMontoPEdido.EsUnicoID = 0
        Me.txtxMontoPEdido.EsUnicoTabla = ""
        Me.txtxMontoPEdido.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtxMontoPEdido.Location = New System.Drawing.Point(109, 321)
        Me.txtxMontoPEdido.MaxLength = 20
        Me.txtxMontoPEdido.Minimo = 0
        Me.txtxMontoPEdido.Modificado = False
        Me.txtxMontoPEdido.Name = "txtxMontoPEdido"
        Me.txtxMontoPEdido.Numerico_EsNumerico = True
        Me.txtxMontoPEdido.Numerico_NumeroDecimales = 0
        Me.txtxMontoPEdido.Numerico_SeparadorMiles = False
        Me.txtxMontoPEdido.Obligatorio = False
        Me.txtxMontoPEdido.ParametroID = 0
        Me.txtxMontoPEdido.Size = New System.Drawing.Size(69, 26)
        Me.txtxMontoPEdido.TabIndex = 7
        Me.txtxMontoPEdido.Text = "0"
        Me.txtxMontoPEdido.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtxMontoPEdido.ValorMaximo = 0R
        Me.txtxMontoPEdido.ValorMinimo = 0R
        '
        'txtMontoDelivery
        '
        Me.txtMontoDelivery.EsUnicoCampo = ""
        Me.txtMontoDelivery.EsUnicoCampoID = ""
        Me.txtMontoDelivery.EsUnicoID = 0
        Me.txtMontoDelivery.EsUnicoTabla = ""
        Me.txtMontoDelivery.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMontoDelivery.Location = New System.Drawing.Point(109, 352)
        Me.txtMontoDelivery.MaxLength = 20
        Me.txtMontoDelivery.Minimo = 0
        Me.txtMontoDelivery.Modificado = False
        Me.txtMontoDelivery.Name = "txtMontoDelivery"
        Me.txtMontoDelivery.Numerico_EsNumerico = True
        Me.txtMontoDelivery.Numerico_NumeroDecimales = 0
        Me.txtMontoDelivery.Numerico_SeparadorMiles = False
        Me.txtMontoDelivery.Obligatorio = False
        Me.txtMontoDelivery.ParametroID = 0
        Me.txtMontoDelivery.Size = New System.Drawing.Size(69, 26)
        Me.txtMontoDelivery.TabIndex = 8
        Me.txtMontoDelivery.Text = "0"
        Me.txtMontoDelivery.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtMontoDelivery.ValorMaximo = 0R
        Me.txtMontoDelivery.ValorMinimo = 0R
        '
        'txtPedidoTelefono
        '
        Me.txtPedidoTelefono.EsUnicoCampo = ""
        Me.txtPedidoTelefono.EsUnicoCampoID = ""
        Me.txtPedidoTelefono.EsUnicoID = 0
        Me.txtPedidoTelefono.EsUnicoTabla = ""
        Me.txtPedidoTelefono.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPedidoTelefono.Location = New System.Drawing.Point(109, 58)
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
        Me.txtPedidoTelefono.TabIndex = 2
        Me.txtPedidoTelefono.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtPedidoTelefono.ValorMaximo = 0R
        Me.txtPedidoTelefono.ValorMinimo = 0R
        '
        'txtPedidoNombre
        '
        Me.txtPedidoNombre.EsUnicoCampo = ""
        Me.txtPedidoNombre.EsUnicoCampoID = ""
        Me.txtPedidoNombre.EsUnicoID = 0
        Me.txtPedidoNombre.EsUnicoTabla = ""
        Me.txtPedidoNombre.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPedidoNombre.Location = New System.Drawing.Point(110, 26)
        Me.txtPedidoNombre.MaxLength = 100
        Me.txtPedidoNombre.Minimo = 0
        Me.txtPedidoNombre.Modificado = False
        Me.txtPedidoNombre.Name = "txtPedidoNombre"
        Me.txtPedidoNombre.Numerico_EsNumerico = False
        Me.txtPedidoNombre.Numerico_NumeroDecimales = 0
        Me.txtPedidoNombre.Numerico_SeparadorMiles = False
        Me.txtPedidoNombre.Obligatorio = False
        Me.txtPedidoNombre.ParametroID = 0
        Me.txtPedidoNombre.Size = New System.Drawing.Size(310, 26)
        Me.txtPedidoNombre.TabIndex = 1
        Me.txtPedidoNombre.ValorMaximo = 0R
        Me.txtPedidoNombre.ValorMinimo = 0R
        '
        'lblDistancia
        '
        Me.lblDistancia.AutoSize = True
        Me.lblDistancia.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDistancia.ForeColor = System.Drawing.Color.Red
        Me.lblDistancia.Location = New System.Drawing.Point(297, 275)
        Me.lblDistancia.Name = "lblDistancia"
        Me.lblDistancia.Size = New System.Drawing.Size(85, 18)
        Me.lblDistancia.TabIndex = 180
        Me.lblDistancia.Text = "Dist. 0 km"
        Me.lblDistancia.Visible = False
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(22, 48)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(31, 18)
        Me.Label13.TabIndex = 184
        Me.Label13.Text = "NIT"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(3, 15)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(58, 18)
        Me.Label14.TabIndex = 183
        Me.Label14.Text = "Factura"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtNIT
        '
        Me.txtNIT.EsUnicoCampo = ""
        Me.txtNIT.EsUnicoCampoID = ""
        Me.txtNIT.EsUnicoID = 0
        Me.txtNIT.EsUnicoTabla = ""
        Me.txtNIT.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNIT.Location = New System.Drawing.Point(63, 44)
        Me.txtNIT.MaxLength = 20
        Me.txtNIT.Minimo = 0
        Me.txtNIT.Modificado = False
        Me.txtNIT.Name = "txtNIT"
        Me.txtNIT.Numerico_EsNumerico = True
        Me.txtNIT.Numerico_NumeroDecimales = 0
        Me.txtNIT.Numerico_SeparadorMiles = False
        Me.txtNIT.Obligatorio = False
        Me.txtNIT.ParametroID = 0
        Me.txtNIT.Size = New System.Drawing.Size(140, 26)
        Me.txtNIT.TabIndex = 182
        Me.txtNIT.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtNIT.ValorMaximo = 0R
        Me.txtNIT.ValorMinimo = 0R
        '
        'txtFactura
        '
        Me.txtFactura.EsUnicoCampo = ""
        Me.txtFactura.EsUnicoCampoID = ""
        Me.txtFactura.EsUnicoID = 0
        Me.txtFactura.EsUnicoTabla = ""
        Me.txtFactura.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFactura.Location = New System.Drawing.Point(62, 13)
        Me.txtFactura.MaxLength = 100
        Me.txtFactura.Minimo = 0
        Me.txtFactura.Modificado = False
        Me.txtFactura.Name = "txtFactura"
        Me.txtFactura.Numerico_EsNumerico = False
        Me.txtFactura.Numerico_NumeroDecimales = 0
        Me.txtFactura.Numerico_SeparadorMiles = False
        Me.txtFactura.Obligatorio = False
        Me.txtFactura.ParametroID = 0
        Me.txtFactura.Size = New System.Drawing.Size(139, 26)
        Me.txtFactura.TabIndex = 181
        Me.txtFactura.ValorMaximo = 0R
        Me.txtFactura.ValorMinimo = 0R
        '
        'gbFactura
        '
        Me.gbFactura.Controls.Add(Me.Label13)
        Me.gbFactura.Controls.Add(Me.Label14)
        Me.gbFactura.Controls.Add(Me.txtNIT)
        Me.gbFactura.Controls.Add(Me.txtFactura)
        Me.gbFactura.Location = New System.Drawing.Point(221, 307)
        Me.gbFactura.Name = "gbFactura"
        Me.gbFactura.Size = New System.Drawing.Size(217, 81)
        Me.gbFactura.TabIndex = 185
        Me.gbFactura.TabStop = False
        '
        'frmSolicitarMoto
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(453, 461)
        Me.Controls.Add(Me.gbFactura)
        Me.Controls.Add(Me.lblDistancia)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txtMinutos)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtxMontoPEdido)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtMontoDelivery)
        Me.Controls.Add(Me.ButtonAdv1)
        Me.Controls.Add(Me.butEnviar)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.txtPedidoTelefono)
        Me.Controls.Add(Me.txtPedidoNombre)
        Me.Name = "frmSolicitarMoto"
        Me.Text = "Solicitar Moto"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.gbFactura.ResumeLayout(False)
        Me.gbFactura.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtDireccion As ControlConsumo.CuadroDeTexto
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtPedidoTelefono As ControlConsumo.CuadroDeTexto
    Friend WithEvents txtPedidoNombre As ControlConsumo.CuadroDeTexto
    Friend WithEvents butEnviar As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents ButtonAdv1 As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtMontoDelivery As ControlConsumo.CuadroDeTexto
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtxMontoPEdido As ControlConsumo.CuadroDeTexto
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtMinutos As ControlConsumo.CuadroDeTexto
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtGoogleMap As ControlConsumo.CuadroDeTexto
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtLat As ControlConsumo.CuadroDeTexto
    Friend WithEvents txtLon As ControlConsumo.CuadroDeTexto
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lblDistancia As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtNIT As ControlConsumo.CuadroDeTexto
    Friend WithEvents txtFactura As ControlConsumo.CuadroDeTexto
    Friend WithEvents gbFactura As System.Windows.Forms.GroupBox
End Class
