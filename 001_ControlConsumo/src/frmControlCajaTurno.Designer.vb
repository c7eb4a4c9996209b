<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmControlCajaTurno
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmControlCajaTurno))
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.rbPM = New System.Windows.Forms.RadioButton()
        Me.rbAM = New System.Windows.Forms.RadioButton()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.btnNitinput = New System.Windows.Forms.Button()
        Me.txtTotalDolares = New ControlConsumo.CuadroDeTexto()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.dtpDesdeDate = New System.Windows.Forms.DateTimePicker()
        Me.lblFecha = New System.Windows.Forms.Label()
        Me.cboNombre = New ControlConsumo.ComboSYBEMEX()
        Me.txtTotalBs = New ControlConsumo.CuadroDeTexto()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.gbDetalle = New System.Windows.Forms.GroupBox()
        Me.txtPropinasTarjeta = New ControlConsumo.CuadroDeTexto()
        Me.lblPropinaTarjeta = New System.Windows.Forms.Label()
        Me.txtOtrasCajasDol = New ControlConsumo.CuadroDeTexto()
        Me.txtAnticiposDol = New ControlConsumo.CuadroDeTexto()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtOtrasCajasBs = New ControlConsumo.CuadroDeTexto()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtCobroAnticipos = New ControlConsumo.CuadroDeTexto()
        Me.txtOtrosBs = New ControlConsumo.CuadroDeTexto()
        Me.txtAnticiposBs = New ControlConsumo.CuadroDeTexto()
        Me.txtOtrosDolares = New ControlConsumo.CuadroDeTexto()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtVentaBolivianos = New ControlConsumo.CuadroDeTexto()
        Me.txtCompraDolares = New ControlConsumo.CuadroDeTexto()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtCobroTarjetas = New ControlConsumo.CuadroDeTexto()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtHayestePCDolares = New ControlConsumo.CuadroDeTexto()
        Me.txtGastosDolares = New ControlConsumo.CuadroDeTexto()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtCobroEstePcbs = New ControlConsumo.CuadroDeTexto()
        Me.txtHayestePCbs = New ControlConsumo.CuadroDeTexto()
        Me.txtGastosBs = New ControlConsumo.CuadroDeTexto()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.lblObservacionesturno = New System.Windows.Forms.Label()
        Me.butCancelarCierre = New System.Windows.Forms.Button()
        Me.butAnularFactura = New System.Windows.Forms.Button()
        Me.butMetergastos = New System.Windows.Forms.Button()
        Me.butReiniciarContador = New System.Windows.Forms.Button()
        Me.butAbrirCaja = New System.Windows.Forms.Button()
        Me.butClose = New System.Windows.Forms.Button()
        Me.butsave = New System.Windows.Forms.Button()
        Me.txtObservaciones = New ControlConsumo.CuadroDeTexto()
        Me.GroupBox1.SuspendLayout()
        Me.gbDetalle.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(26, 35)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(71, 20)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Personal"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(103, 139)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(93, 20)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Monto Total"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.rbPM)
        Me.GroupBox1.Controls.Add(Me.rbAM)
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
        Me.GroupBox1.Location = New System.Drawing.Point(41, 11)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(2)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(2)
        Me.GroupBox1.Size = New System.Drawing.Size(423, 184)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Ultimo Control"
        '
        'rbPM
        '
        Me.rbPM.AutoSize = True
        Me.rbPM.Location = New System.Drawing.Point(14, 135)
        Me.rbPM.Name = "rbPM"
        Me.rbPM.Size = New System.Drawing.Size(52, 24)
        Me.rbPM.TabIndex = 1000000070
        Me.rbPM.TabStop = True
        Me.rbPM.Text = "PM"
        Me.rbPM.UseVisualStyleBackColor = True
        Me.rbPM.Visible = False
        '
        'rbAM
        '
        Me.rbAM.AutoSize = True
        Me.rbAM.Location = New System.Drawing.Point(14, 108)
        Me.rbAM.Name = "rbAM"
        Me.rbAM.Size = New System.Drawing.Size(53, 24)
        Me.rbAM.TabIndex = 1000000058
        Me.rbAM.TabStop = True
        Me.rbAM.Text = "AM"
        Me.rbAM.UseVisualStyleBackColor = True
        Me.rbAM.Visible = False
        '
        'Button1
        '
        Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.Black
        Me.Button1.Location = New System.Drawing.Point(353, 106)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(58, 26)
        Me.Button1.TabIndex = 1000000069
        Me.Button1.Text = "$Us"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'btnNitinput
        '
        Me.btnNitinput.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnNitinput.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNitinput.ForeColor = System.Drawing.Color.Black
        Me.btnNitinput.Location = New System.Drawing.Point(228, 106)
        Me.btnNitinput.Name = "btnNitinput"
        Me.btnNitinput.Size = New System.Drawing.Size(47, 26)
        Me.btnNitinput.TabIndex = 1000000068
        Me.btnNitinput.Text = "Bs."
        Me.btnNitinput.UseVisualStyleBackColor = True
        '
        'txtTotalDolares
        '
        Me.txtTotalDolares.EsUnicoCampo = ""
        Me.txtTotalDolares.EsUnicoCampoID = ""
        Me.txtTotalDolares.EsUnicoID = 0
        Me.txtTotalDolares.EsUnicoTabla = ""
        Me.txtTotalDolares.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalDolares.Location = New System.Drawing.Point(328, 138)
        Me.txtTotalDolares.Minimo = 0
        Me.txtTotalDolares.Modificado = False
        Me.txtTotalDolares.Name = "txtTotalDolares"
        Me.txtTotalDolares.Numerico_EsNumerico = True
        Me.txtTotalDolares.Numerico_NumeroDecimales = 1
        Me.txtTotalDolares.Numerico_SeparadorMiles = False
        Me.txtTotalDolares.Obligatorio = True
        Me.txtTotalDolares.ParametroID = 0
        Me.txtTotalDolares.Size = New System.Drawing.Size(85, 26)
        Me.txtTotalDolares.TabIndex = 1000000054
        Me.txtTotalDolares.Text = "0"
        Me.txtTotalDolares.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtTotalDolares.ValorMaximo = 0R
        Me.txtTotalDolares.ValorMinimo = 0R
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(301, 124)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(14, 40)
        Me.Label4.TabIndex = 1000000052
        Me.Label4.Text = "|" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "|" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'dtpDesdeDate
        '
        Me.dtpDesdeDate.CustomFormat = "dd/MM/yyyy   HH:mm"
        Me.dtpDesdeDate.Enabled = False
        Me.dtpDesdeDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpDesdeDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpDesdeDate.Location = New System.Drawing.Point(104, 71)
        Me.dtpDesdeDate.Name = "dtpDesdeDate"
        Me.dtpDesdeDate.Size = New System.Drawing.Size(307, 26)
        Me.dtpDesdeDate.TabIndex = 3
        '
        'lblFecha
        '
        Me.lblFecha.AutoSize = True
        Me.lblFecha.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFecha.Location = New System.Drawing.Point(43, 72)
        Me.lblFecha.Name = "lblFecha"
        Me.lblFecha.Size = New System.Drawing.Size(54, 20)
        Me.lblFecha.TabIndex = 10
        Me.lblFecha.Text = "Fecha"
        '
        'cboNombre
        '
        Me.cboNombre.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboNombre.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboNombre.Enabled = False
        Me.cboNombre.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me.cboNombre.FormattingEnabled = True
        Me.cboNombre.Location = New System.Drawing.Point(104, 31)
        Me.cboNombre.Name = "cboNombre"
        Me.cboNombre.Size = New System.Drawing.Size(307, 28)
        Me.cboNombre.TabIndex = 2
        '
        'txtTotalBs
        '
        Me.txtTotalBs.EsUnicoCampo = ""
        Me.txtTotalBs.EsUnicoCampoID = ""
        Me.txtTotalBs.EsUnicoID = 0
        Me.txtTotalBs.EsUnicoTabla = ""
        Me.txtTotalBs.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalBs.Location = New System.Drawing.Point(205, 136)
        Me.txtTotalBs.Minimo = 0
        Me.txtTotalBs.Modificado = False
        Me.txtTotalBs.Name = "txtTotalBs"
        Me.txtTotalBs.Numerico_EsNumerico = True
        Me.txtTotalBs.Numerico_NumeroDecimales = 1
        Me.txtTotalBs.Numerico_SeparadorMiles = False
        Me.txtTotalBs.Obligatorio = True
        Me.txtTotalBs.ParametroID = 0
        Me.txtTotalBs.Size = New System.Drawing.Size(81, 26)
        Me.txtTotalBs.TabIndex = 1
        Me.txtTotalBs.Text = "0"
        Me.txtTotalBs.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtTotalBs.ValorMaximo = 0R
        Me.txtTotalBs.ValorMinimo = 0R
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(10, 27)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(192, 46)
        Me.Label5.TabIndex = 43
        Me.Label5.Text = "Cobros en efectivo desde el ultimo control"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(73, 109)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(129, 40)
        Me.Label6.TabIndex = 1000000046
        Me.Label6.Text = "Gastos desde el " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ultimo control "
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(65, 217)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(225, 20)
        Me.Label9.TabIndex = 42
        Me.Label9.Text = "________________________"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(70, 246)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(132, 20)
        Me.Label10.TabIndex = 1000000050
        Me.Label10.Text = "Debe haber Total"
        '
        'gbDetalle
        '
        Me.gbDetalle.Controls.Add(Me.txtPropinasTarjeta)
        Me.gbDetalle.Controls.Add(Me.lblPropinaTarjeta)
        Me.gbDetalle.Controls.Add(Me.txtOtrasCajasDol)
        Me.gbDetalle.Controls.Add(Me.txtAnticiposDol)
        Me.gbDetalle.Controls.Add(Me.Label17)
        Me.gbDetalle.Controls.Add(Me.txtOtrasCajasBs)
        Me.gbDetalle.Controls.Add(Me.Label11)
        Me.gbDetalle.Controls.Add(Me.Label12)
        Me.gbDetalle.Controls.Add(Me.txtCobroAnticipos)
        Me.gbDetalle.Controls.Add(Me.txtOtrosBs)
        Me.gbDetalle.Controls.Add(Me.txtAnticiposBs)
        Me.gbDetalle.Controls.Add(Me.txtOtrosDolares)
        Me.gbDetalle.Controls.Add(Me.Label16)
        Me.gbDetalle.Controls.Add(Me.txtVentaBolivianos)
        Me.gbDetalle.Controls.Add(Me.txtCompraDolares)
        Me.gbDetalle.Controls.Add(Me.Label7)
        Me.gbDetalle.Controls.Add(Me.txtCobroTarjetas)
        Me.gbDetalle.Controls.Add(Me.Label13)
        Me.gbDetalle.Controls.Add(Me.Label15)
        Me.gbDetalle.Controls.Add(Me.txtHayestePCDolares)
        Me.gbDetalle.Controls.Add(Me.txtGastosDolares)
        Me.gbDetalle.Controls.Add(Me.Label8)
        Me.gbDetalle.Controls.Add(Me.Label3)
        Me.gbDetalle.Controls.Add(Me.Label5)
        Me.gbDetalle.Controls.Add(Me.Label10)
        Me.gbDetalle.Controls.Add(Me.txtCobroEstePcbs)
        Me.gbDetalle.Controls.Add(Me.txtHayestePCbs)
        Me.gbDetalle.Controls.Add(Me.txtGastosBs)
        Me.gbDetalle.Controls.Add(Me.Label6)
        Me.gbDetalle.Controls.Add(Me.Label14)
        Me.gbDetalle.Controls.Add(Me.Label9)
        Me.gbDetalle.Location = New System.Drawing.Point(41, 200)
        Me.gbDetalle.Name = "gbDetalle"
        Me.gbDetalle.Size = New System.Drawing.Size(423, 401)
        Me.gbDetalle.TabIndex = 1000000051
        Me.gbDetalle.TabStop = False
        Me.gbDetalle.Text = "En este PC"
        '
        'txtPropinasTarjeta
        '
        Me.txtPropinasTarjeta.EsUnicoCampo = ""
        Me.txtPropinasTarjeta.EsUnicoCampoID = ""
        Me.txtPropinasTarjeta.EsUnicoID = 0
        Me.txtPropinasTarjeta.EsUnicoTabla = ""
        Me.txtPropinasTarjeta.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPropinasTarjeta.Location = New System.Drawing.Point(208, 371)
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
        Me.txtPropinasTarjeta.TabIndex = 1000000078
        Me.txtPropinasTarjeta.Text = "0"
        Me.txtPropinasTarjeta.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtPropinasTarjeta.ValorMaximo = 0R
        Me.txtPropinasTarjeta.ValorMinimo = 0R
        '
        'lblPropinaTarjeta
        '
        Me.lblPropinaTarjeta.AutoSize = True
        Me.lblPropinaTarjeta.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPropinaTarjeta.Location = New System.Drawing.Point(51, 374)
        Me.lblPropinaTarjeta.Name = "lblPropinaTarjeta"
        Me.lblPropinaTarjeta.Size = New System.Drawing.Size(150, 20)
        Me.lblPropinaTarjeta.TabIndex = 1000000077
        Me.lblPropinaTarjeta.Text = "Propinas con tarjeta"
        '
        'txtOtrasCajasDol
        '
        Me.txtOtrasCajasDol.EsUnicoCampo = ""
        Me.txtOtrasCajasDol.EsUnicoCampoID = ""
        Me.txtOtrasCajasDol.EsUnicoID = 0
        Me.txtOtrasCajasDol.EsUnicoTabla = ""
        Me.txtOtrasCajasDol.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOtrasCajasDol.Location = New System.Drawing.Point(329, 339)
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
        Me.txtOtrasCajasDol.TabIndex = 1000000069
        Me.txtOtrasCajasDol.Text = "0"
        Me.txtOtrasCajasDol.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtOtrasCajasDol.ValorMaximo = 0R
        Me.txtOtrasCajasDol.ValorMinimo = 0R
        Me.txtOtrasCajasDol.Visible = False
        '
        'txtAnticiposDol
        '
        Me.txtAnticiposDol.EsUnicoCampo = ""
        Me.txtAnticiposDol.EsUnicoCampoID = ""
        Me.txtAnticiposDol.EsUnicoID = 0
        Me.txtAnticiposDol.EsUnicoTabla = ""
        Me.txtAnticiposDol.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAnticiposDol.Location = New System.Drawing.Point(329, 75)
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
        Me.txtAnticiposDol.TabIndex = 1000000068
        Me.txtAnticiposDol.Text = "0"
        Me.txtAnticiposDol.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtAnticiposDol.ValorMaximo = 0R
        Me.txtAnticiposDol.ValorMinimo = 0R
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(110, 342)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(92, 20)
        Me.Label17.TabIndex = 1000000067
        Me.Label17.Text = "Otras Cajas"
        Me.Label17.Visible = False
        '
        'txtOtrasCajasBs
        '
        Me.txtOtrasCajasBs.EsUnicoCampo = ""
        Me.txtOtrasCajasBs.EsUnicoCampoID = ""
        Me.txtOtrasCajasBs.EsUnicoID = 0
        Me.txtOtrasCajasBs.EsUnicoTabla = ""
        Me.txtOtrasCajasBs.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOtrasCajasBs.Location = New System.Drawing.Point(208, 339)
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
        Me.txtOtrasCajasBs.TabIndex = 1000000066
        Me.txtOtrasCajasBs.Text = "0"
        Me.txtOtrasCajasBs.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtOtrasCajasBs.ValorMaximo = 0R
        Me.txtOtrasCajasBs.ValorMinimo = 0R
        Me.txtOtrasCajasBs.Visible = False
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(43, 307)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(159, 20)
        Me.Label11.TabIndex = 1000000059
        Me.Label11.Text = "Cobros con Anticipos"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(54, 81)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(148, 20)
        Me.Label12.TabIndex = 1000000061
        Me.Label12.Text = "Anticipos Recibidos"
        '
        'txtCobroAnticipos
        '
        Me.txtCobroAnticipos.EsUnicoCampo = ""
        Me.txtCobroAnticipos.EsUnicoCampoID = ""
        Me.txtCobroAnticipos.EsUnicoID = 0
        Me.txtCobroAnticipos.EsUnicoTabla = ""
        Me.txtCobroAnticipos.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCobroAnticipos.Location = New System.Drawing.Point(207, 307)
        Me.txtCobroAnticipos.Minimo = 0
        Me.txtCobroAnticipos.Modificado = False
        Me.txtCobroAnticipos.Name = "txtCobroAnticipos"
        Me.txtCobroAnticipos.Numerico_EsNumerico = True
        Me.txtCobroAnticipos.Numerico_NumeroDecimales = 1
        Me.txtCobroAnticipos.Numerico_SeparadorMiles = False
        Me.txtCobroAnticipos.Obligatorio = False
        Me.txtCobroAnticipos.ParametroID = 0
        Me.txtCobroAnticipos.ReadOnly = True
        Me.txtCobroAnticipos.Size = New System.Drawing.Size(85, 26)
        Me.txtCobroAnticipos.TabIndex = 1000000058
        Me.txtCobroAnticipos.Text = "0"
        Me.txtCobroAnticipos.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtCobroAnticipos.ValorMaximo = 0R
        Me.txtCobroAnticipos.ValorMinimo = 0R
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
        Me.txtOtrosBs.Obligatorio = False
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
        Me.txtAnticiposBs.Obligatorio = False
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
        Me.txtOtrosDolares.Obligatorio = False
        Me.txtOtrosDolares.ParametroID = 0
        Me.txtOtrosDolares.ReadOnly = True
        Me.txtOtrosDolares.Size = New System.Drawing.Size(85, 26)
        Me.txtOtrosDolares.TabIndex = 1000000064
        Me.txtOtrosDolares.Text = "0"
        Me.txtOtrosDolares.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtOtrosDolares.ValorMaximo = 0R
        Me.txtOtrosDolares.ValorMinimo = 0R
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(154, 196)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(48, 20)
        Me.Label16.TabIndex = 1000000063
        Me.Label16.Text = "Otros"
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
        Me.txtVentaBolivianos.Obligatorio = False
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
        Me.txtCompraDolares.Obligatorio = False
        Me.txtCompraDolares.ParametroID = 0
        Me.txtCompraDolares.ReadOnly = True
        Me.txtCompraDolares.Size = New System.Drawing.Size(85, 26)
        Me.txtCompraDolares.TabIndex = 1000000061
        Me.txtCompraDolares.Text = "0"
        Me.txtCompraDolares.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtCompraDolares.ValorMaximo = 0R
        Me.txtCompraDolares.ValorMinimo = 0R
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(49, 159)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(153, 20)
        Me.Label7.TabIndex = 1000000060
        Me.Label7.Text = "Compra / Venta $Us"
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
        Me.txtCobroTarjetas.Obligatorio = False
        Me.txtCobroTarjetas.ParametroID = 0
        Me.txtCobroTarjetas.ReadOnly = True
        Me.txtCobroTarjetas.Size = New System.Drawing.Size(85, 26)
        Me.txtCobroTarjetas.TabIndex = 1000000059
        Me.txtCobroTarjetas.Text = "0"
        Me.txtCobroTarjetas.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtCobroTarjetas.ValorMaximo = 0R
        Me.txtCobroTarjetas.ValorMinimo = 0R
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(351, 17)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(38, 20)
        Me.Label13.TabIndex = 1000000057
        Me.Label13.Text = "$Us"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(63, 278)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(139, 20)
        Me.Label15.TabIndex = 1000000058
        Me.Label15.Text = "Cobros con tarjeta"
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
        Me.txtHayestePCDolares.Obligatorio = False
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
        Me.txtGastosDolares.Obligatorio = False
        Me.txtGastosDolares.ParametroID = 0
        Me.txtGastosDolares.ReadOnly = True
        Me.txtGastosDolares.Size = New System.Drawing.Size(85, 26)
        Me.txtGastosDolares.TabIndex = 1000000055
        Me.txtGastosDolares.Text = "0"
        Me.txtGastosDolares.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtGastosDolares.ValorMaximo = 0R
        Me.txtGastosDolares.ValorMinimo = 0R
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(231, 18)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(32, 20)
        Me.Label8.TabIndex = 1000000052
        Me.Label8.Text = "Bs."
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(300, 48)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(14, 220)
        Me.Label3.TabIndex = 1000000051
        Me.Label3.Text = "|" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
            "|" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
            "|" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
            "|" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
            "|" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
            "|" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
            "|" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
            "|" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
            "|" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
            "|" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
            "|"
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
        Me.txtCobroEstePcbs.Obligatorio = False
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
        Me.txtHayestePCbs.Obligatorio = False
        Me.txtHayestePCbs.ParametroID = 0
        Me.txtHayestePCbs.ReadOnly = True
        Me.txtHayestePCbs.Size = New System.Drawing.Size(85, 26)
        Me.txtHayestePCbs.TabIndex = 1000000049
        Me.txtHayestePCbs.Text = "0"
        Me.txtHayestePCbs.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtHayestePCbs.ValorMaximo = 0R
        Me.txtHayestePCbs.ValorMinimo = 0R
        '
        'txtGastosBs
        '
        Me.txtGastosBs.EsUnicoCampo = ""
        Me.txtGastosBs.EsUnicoCampoID = ""
        Me.txtGastosBs.EsUnicoID = 0
        Me.txtGastosBs.EsUnicoTabla = ""
        Me.txtGastosBs.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGastosBs.Location = New System.Drawing.Point(208, 110)
        Me.txtGastosBs.Minimo = 0
        Me.txtGastosBs.Modificado = False
        Me.txtGastosBs.Name = "txtGastosBs"
        Me.txtGastosBs.Numerico_EsNumerico = True
        Me.txtGastosBs.Numerico_NumeroDecimales = 1
        Me.txtGastosBs.Numerico_SeparadorMiles = False
        Me.txtGastosBs.Obligatorio = False
        Me.txtGastosBs.ParametroID = 0
        Me.txtGastosBs.ReadOnly = True
        Me.txtGastosBs.Size = New System.Drawing.Size(85, 26)
        Me.txtGastosBs.TabIndex = 1000000045
        Me.txtGastosBs.Text = "0"
        Me.txtGastosBs.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtGastosBs.ValorMaximo = 0R
        Me.txtGastosBs.ValorMinimo = 0R
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(323, 218)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(90, 20)
        Me.Label14.TabIndex = 1000000054
        Me.Label14.Text = "_________"
        '
        'lblObservacionesturno
        '
        Me.lblObservacionesturno.AutoSize = True
        Me.lblObservacionesturno.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblObservacionesturno.Location = New System.Drawing.Point(37, 604)
        Me.lblObservacionesturno.Name = "lblObservacionesturno"
        Me.lblObservacionesturno.Size = New System.Drawing.Size(114, 40)
        Me.lblObservacionesturno.TabIndex = 1000000051
        Me.lblObservacionesturno.Text = "Observaciones" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "de turno"
        Me.lblObservacionesturno.Visible = False
        '
        'butCancelarCierre
        '
        Me.butCancelarCierre.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.butCancelarCierre.Location = New System.Drawing.Point(16, 658)
        Me.butCancelarCierre.Name = "butCancelarCierre"
        Me.butCancelarCierre.Size = New System.Drawing.Size(60, 66)
        Me.butCancelarCierre.TabIndex = 11
        Me.butCancelarCierre.Text = "Cancelar Cierre Turno"
        Me.butCancelarCierre.UseVisualStyleBackColor = True
        Me.butCancelarCierre.Visible = False
        '
        'butAnularFactura
        '
        Me.butAnularFactura.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.butAnularFactura.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.butAnularFactura.Location = New System.Drawing.Point(140, 658)
        Me.butAnularFactura.Name = "butAnularFactura"
        Me.butAnularFactura.Size = New System.Drawing.Size(67, 66)
        Me.butAnularFactura.TabIndex = 1000000052
        Me.butAnularFactura.Text = "Anular Facturas"
        Me.butAnularFactura.UseVisualStyleBackColor = False
        Me.butAnularFactura.Visible = False
        '
        'butMetergastos
        '
        Me.butMetergastos.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.butMetergastos.Location = New System.Drawing.Point(78, 658)
        Me.butMetergastos.Name = "butMetergastos"
        Me.butMetergastos.Size = New System.Drawing.Size(60, 66)
        Me.butMetergastos.TabIndex = 1000000055
        Me.butMetergastos.Text = "Meter Gastos"
        Me.butMetergastos.UseVisualStyleBackColor = True
        Me.butMetergastos.Visible = False
        '
        'butReiniciarContador
        '
        Me.butReiniciarContador.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.butReiniciarContador.Location = New System.Drawing.Point(209, 658)
        Me.butReiniciarContador.Name = "butReiniciarContador"
        Me.butReiniciarContador.Size = New System.Drawing.Size(60, 66)
        Me.butReiniciarContador.TabIndex = 1000000057
        Me.butReiniciarContador.Text = "Reiniciar Contador"
        Me.butReiniciarContador.UseVisualStyleBackColor = True
        '
        'butAbrirCaja
        '
        Me.butAbrirCaja.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.butAbrirCaja.BackgroundImage = CType(resources.GetObject("butAbrirCaja.BackgroundImage"), System.Drawing.Image)
        Me.butAbrirCaja.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.butAbrirCaja.Location = New System.Drawing.Point(436, 658)
        Me.butAbrirCaja.Name = "butAbrirCaja"
        Me.butAbrirCaja.Size = New System.Drawing.Size(63, 66)
        Me.butAbrirCaja.TabIndex = 1000000056
        Me.butAbrirCaja.Text = "Abrir Caja"
        Me.butAbrirCaja.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.butAbrirCaja.UseVisualStyleBackColor = True
        '
        'butClose
        '
        Me.butClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.butClose.BackgroundImage = My.Resources.Resources.Salir
        Me.butClose.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.butClose.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butClose.Location = New System.Drawing.Point(359, 658)
        Me.butClose.Name = "butClose"
        Me.butClose.Size = New System.Drawing.Size(71, 66)
        Me.butClose.TabIndex = 1000000052
        Me.butClose.UseVisualStyleBackColor = True
        '
        'butsave
        '
        Me.butsave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.butsave.BackgroundImage = My.Resources.Resources.Grabar
        Me.butsave.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.butsave.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butsave.Location = New System.Drawing.Point(285, 658)
        Me.butsave.Name = "butsave"
        Me.butsave.Size = New System.Drawing.Size(72, 66)
        Me.butsave.TabIndex = 1000000053
        Me.butsave.UseVisualStyleBackColor = True
        '
        'txtObservaciones
        '
        Me.txtObservaciones.EsUnicoCampo = ""
        Me.txtObservaciones.EsUnicoCampoID = ""
        Me.txtObservaciones.EsUnicoID = 0
        Me.txtObservaciones.EsUnicoTabla = ""
        Me.txtObservaciones.Location = New System.Drawing.Point(157, 609)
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
        Me.txtObservaciones.Size = New System.Drawing.Size(307, 35)
        Me.txtObservaciones.TabIndex = 1000000054
        Me.txtObservaciones.ValorMaximo = 0R
        Me.txtObservaciones.ValorMinimo = 0R
        Me.txtObservaciones.Visible = False
        '
        'frmControlCajaTurno
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(512, 730)
        Me.ControlBox = False
        Me.Controls.Add(Me.butReiniciarContador)
        Me.Controls.Add(Me.butAbrirCaja)
        Me.Controls.Add(Me.butMetergastos)
        Me.Controls.Add(Me.butCancelarCierre)
        Me.Controls.Add(Me.txtObservaciones)
        Me.Controls.Add(Me.lblObservacionesturno)
        Me.Controls.Add(Me.butClose)
        Me.Controls.Add(Me.butAnularFactura)
        Me.Controls.Add(Me.butsave)
        Me.Controls.Add(Me.gbDetalle)
        Me.Controls.Add(Me.GroupBox1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmControlCajaTurno"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.gbDetalle.ResumeLayout(False)
        Me.gbDetalle.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cboNombre As ComboSYBEMEX
    Friend WithEvents Label2 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents txtTotalBs As CuadroDeTexto
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents lblFecha As Label
    Friend WithEvents dtpDesdeDate As DateTimePicker
    Friend WithEvents Label5 As Label
    Friend WithEvents txtCobroEstePcbs As CuadroDeTexto
    Friend WithEvents Label6 As Label
    Friend WithEvents txtGastosBs As CuadroDeTexto
    Friend WithEvents Label9 As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents txtHayestePCbs As CuadroDeTexto
    Friend WithEvents butClose As Button
    Friend WithEvents butsave As Button
    Friend WithEvents gbDetalle As GroupBox
    Friend WithEvents butAnularFactura As Button
    Friend WithEvents lblObservacionesturno As Label
    Friend WithEvents txtObservaciones As CuadroDeTexto
    Friend WithEvents butCancelarCierre As Button
    Friend WithEvents butMetergastos As Button
    Friend WithEvents Label4 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents txtTotalDolares As CuadroDeTexto
    Friend WithEvents Label13 As Label
    Friend WithEvents txtGastosDolares As CuadroDeTexto
    Friend WithEvents Label14 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents txtCobroTarjetas As CuadroDeTexto
    Friend WithEvents Label15 As Label
    Friend WithEvents txtHayestePCDolares As CuadroDeTexto
    Friend WithEvents Label7 As Label
    Friend WithEvents txtCompraDolares As CuadroDeTexto
    Friend WithEvents txtVentaBolivianos As CuadroDeTexto
    Friend WithEvents txtOtrosBs As CuadroDeTexto
    Friend WithEvents txtOtrosDolares As CuadroDeTexto
    Friend WithEvents Label16 As Label
    Friend WithEvents butAbrirCaja As Button
    Friend WithEvents butReiniciarContador As Button
    Friend WithEvents txtCobroAnticipos As CuadroDeTexto
    Friend WithEvents Label11 As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents txtAnticiposBs As CuadroDeTexto
    Friend WithEvents btnNitinput As Button
    Friend WithEvents Button1 As Button
    Friend WithEvents rbPM As RadioButton
    Friend WithEvents rbAM As RadioButton
    Friend WithEvents Label17 As Label
    Friend WithEvents txtOtrasCajasBs As CuadroDeTexto
    Friend WithEvents txtAnticiposDol As CuadroDeTexto
    Friend WithEvents txtOtrasCajasDol As CuadroDeTexto
    Friend WithEvents txtPropinasTarjeta As CuadroDeTexto
    Friend WithEvents lblPropinaTarjeta As Label
End Class
