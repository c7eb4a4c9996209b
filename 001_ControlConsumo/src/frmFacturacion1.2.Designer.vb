Imports Syncfusion.Windows.Forms

Partial Class frmFacturacion1
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFacturacion1))
        Dim txtCorreoBannerTextInfo1 As Syncfusion.Windows.Forms.BannerTextInfo = New Syncfusion.Windows.Forms.BannerTextInfo()
        Dim txtComplementoBannerTextInfo1 As Syncfusion.Windows.Forms.BannerTextInfo = New Syncfusion.Windows.Forms.BannerTextInfo()
        Dim txtCelBannerTextInfo1 As Syncfusion.Windows.Forms.BannerTextInfo = New Syncfusion.Windows.Forms.BannerTextInfo()
        Me.lblNit = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.butClose = New System.Windows.Forms.Button()
        Me.butImprimirFactura = New System.Windows.Forms.Button()
        Me.btnNitinput = New System.Windows.Forms.Button()
        Me.butNombreInput = New System.Windows.Forms.Button()
        Me.butFindName = New System.Windows.Forms.Button()
        Me.dtpFecha = New System.Windows.Forms.DateTimePicker()
        Me.lblCambio = New System.Windows.Forms.Label()
        Me.butCancelar = New System.Windows.Forms.Button()
        Me.lblCel = New System.Windows.Forms.Label()
        Me.butFindNitSIN = New System.Windows.Forms.Button()
        Me.lblCorreo = New System.Windows.Forms.Label()
        Me.rbTipoCI = New System.Windows.Forms.RadioButton()
        Me.rbTipoNIT = New System.Windows.Forms.RadioButton()
        Me.rbTipoExtranjero = New System.Windows.Forms.RadioButton()
        Me.rbTipoPAsaporte = New System.Windows.Forms.RadioButton()
        Me.rbTipoOtro = New System.Windows.Forms.RadioButton()
        Me.gbTipos = New System.Windows.Forms.GroupBox()
        Me.chbEnContingencia = New System.Windows.Forms.CheckBox()
        Me.lblDescuento = New System.Windows.Forms.Label()
        Me.gb1 = New System.Windows.Forms.GroupBox()
        Me.lblF8 = New System.Windows.Forms.Label()
        Me.lblPropina = New System.Windows.Forms.Label()
        Me.lblNroFact = New System.Windows.Forms.Label()
        Me.butCorreoHotmail = New System.Windows.Forms.Button()
        Me.butcorreoGmail = New System.Windows.Forms.Button()
        Me.BannerTextProvider1 = New Syncfusion.Windows.Forms.BannerTextProvider(Me.components)
        Me.cboCuentas = New System.Windows.Forms.ComboBox()
        Me.chbImprimirFisico = New System.Windows.Forms.CheckBox()
        Me.MiMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.butIniciarContingencia = New System.Windows.Forms.ToolStripMenuItem()
        Me.butPropina = New System.Windows.Forms.Button()
        Me.lblEscape = New System.Windows.Forms.Label()
        Me.lblF5 = New System.Windows.Forms.Label()
        Me.txtPropina = New ControlConsumo.CuadroDeTexto()
        Me.txtNroFact = New ControlConsumo.CuadroDeTexto()
        Me.txtCorreo = New ControlConsumo.CuadroDeTexto()
        Me.txtComplemento = New ControlConsumo.CuadroDeTexto()
        Me.txtCel = New ControlConsumo.CuadroDeTexto()
        Me.txtCambio = New ControlConsumo.CuadroDeTexto()
        Me.cboNombre = New ControlConsumo.ComboSYBEMEX()
        Me.txtMonto = New ControlConsumo.CuadroDeTexto()
        Me.txtNit = New ControlConsumo.CuadroDeTexto()
        Me.gbTipos.SuspendLayout()
        Me.gb1.SuspendLayout()
        Me.MiMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblNit
        '
        Me.lblNit.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNit.Location = New System.Drawing.Point(1, 27)
        Me.lblNit.Name = "lblNit"
        Me.lblNit.Size = New System.Drawing.Size(70, 20)
        Me.lblNit.TabIndex = 2
        Me.lblNit.Text = "NIT/CI"
        Me.lblNit.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(6, 71)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(65, 20)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Nombre"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(17, 111)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(54, 20)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Monto"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(180, 111)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(32, 20)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Bs."
        '
        'butClose
        '
        Me.butClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.butClose.BackgroundImage = My.Resources.Resources.Salir
        Me.butClose.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.butClose.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butClose.Location = New System.Drawing.Point(270, 299)
        Me.butClose.Name = "butClose"
        Me.butClose.Size = New System.Drawing.Size(85, 64)
        Me.butClose.TabIndex = 7
        Me.butClose.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.butClose.UseVisualStyleBackColor = True
        '
        'butImprimirFactura
        '
        Me.butImprimirFactura.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.butImprimirFactura.BackgroundImage = CType(resources.GetObject("butImprimirFactura.BackgroundImage"), System.Drawing.Image)
        Me.butImprimirFactura.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.butImprimirFactura.Location = New System.Drawing.Point(140, 299)
        Me.butImprimirFactura.Name = "butImprimirFactura"
        Me.butImprimirFactura.Size = New System.Drawing.Size(94, 64)
        Me.butImprimirFactura.TabIndex = 6
        Me.butImprimirFactura.UseVisualStyleBackColor = True
        '
        'btnNitinput
        '
        Me.btnNitinput.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnNitinput.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNitinput.ForeColor = System.Drawing.Color.Black
        Me.btnNitinput.Location = New System.Drawing.Point(511, 23)
        Me.btnNitinput.Name = "btnNitinput"
        Me.btnNitinput.Size = New System.Drawing.Size(47, 30)
        Me.btnNitinput.TabIndex = 9999
        Me.btnNitinput.Text = "..."
        Me.btnNitinput.UseVisualStyleBackColor = True
        '
        'butNombreInput
        '
        Me.butNombreInput.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butNombreInput.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butNombreInput.ForeColor = System.Drawing.Color.Black
        Me.butNombreInput.Location = New System.Drawing.Point(511, 66)
        Me.butNombreInput.Name = "butNombreInput"
        Me.butNombreInput.Size = New System.Drawing.Size(47, 30)
        Me.butNombreInput.TabIndex = 9999
        Me.butNombreInput.Text = "..."
        Me.butNombreInput.UseVisualStyleBackColor = True
        '
        'butFindName
        '
        Me.butFindName.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butFindName.BackgroundImage = My.Resources.Resources.search_icon
        Me.butFindName.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.butFindName.Location = New System.Drawing.Point(470, 66)
        Me.butFindName.Name = "butFindName"
        Me.butFindName.Size = New System.Drawing.Size(34, 30)
        Me.butFindName.TabIndex = 9999
        Me.butFindName.UseVisualStyleBackColor = True
        '
        'dtpFecha
        '
        Me.dtpFecha.CustomFormat = "dd/MM/yyyy   HH:mm"
        Me.dtpFecha.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpFecha.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpFecha.Location = New System.Drawing.Point(257, 189)
        Me.dtpFecha.Name = "dtpFecha"
        Me.dtpFecha.Size = New System.Drawing.Size(157, 24)
        Me.dtpFecha.TabIndex = 41
        Me.dtpFecha.Visible = False
        '
        'lblCambio
        '
        Me.lblCambio.AutoSize = True
        Me.lblCambio.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me.lblCambio.Location = New System.Drawing.Point(340, 99)
        Me.lblCambio.Name = "lblCambio"
        Me.lblCambio.Size = New System.Drawing.Size(63, 20)
        Me.lblCambio.TabIndex = 75
        Me.lblCambio.Text = "Cambio"
        Me.lblCambio.Visible = False
        '
        'butCancelar
        '
        Me.butCancelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.butCancelar.Location = New System.Drawing.Point(465, 302)
        Me.butCancelar.Name = "butCancelar"
        Me.butCancelar.Size = New System.Drawing.Size(63, 61)
        Me.butCancelar.TabIndex = 9
        Me.butCancelar.Text = "Cancelar"
        Me.butCancelar.UseVisualStyleBackColor = True
        Me.butCancelar.Visible = False
        '
        'lblCel
        '
        Me.lblCel.AutoSize = True
        Me.lblCel.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCel.Location = New System.Drawing.Point(13, 190)
        Me.lblCel.Name = "lblCel"
        Me.lblCel.Size = New System.Drawing.Size(58, 20)
        Me.lblCel.TabIndex = 6666672
        Me.lblCel.Text = "Celular"
        '
        'butFindNitSIN
        '
        Me.butFindNitSIN.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butFindNitSIN.BackgroundImage = My.Resources.Resources.search_icon
        Me.butFindNitSIN.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.butFindNitSIN.Location = New System.Drawing.Point(470, 22)
        Me.butFindNitSIN.Name = "butFindNitSIN"
        Me.butFindNitSIN.Size = New System.Drawing.Size(34, 30)
        Me.butFindNitSIN.TabIndex = 9999
        Me.butFindNitSIN.UseVisualStyleBackColor = True
        '
        'lblCorreo
        '
        Me.lblCorreo.AutoSize = True
        Me.lblCorreo.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCorreo.Location = New System.Drawing.Point(14, 152)
        Me.lblCorreo.Name = "lblCorreo"
        Me.lblCorreo.Size = New System.Drawing.Size(57, 20)
        Me.lblCorreo.TabIndex = 6666676
        Me.lblCorreo.Text = "Correo"
        '
        'rbTipoCI
        '
        Me.rbTipoCI.AutoSize = True
        Me.rbTipoCI.Checked = True
        Me.rbTipoCI.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbTipoCI.Location = New System.Drawing.Point(3, 9)
        Me.rbTipoCI.Name = "rbTipoCI"
        Me.rbTipoCI.Size = New System.Drawing.Size(50, 29)
        Me.rbTipoCI.TabIndex = 6666677
        Me.rbTipoCI.TabStop = True
        Me.rbTipoCI.Text = "CI"
        Me.rbTipoCI.UseVisualStyleBackColor = True
        '
        'rbTipoNIT
        '
        Me.rbTipoNIT.AutoSize = True
        Me.rbTipoNIT.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbTipoNIT.Location = New System.Drawing.Point(59, 9)
        Me.rbTipoNIT.Name = "rbTipoNIT"
        Me.rbTipoNIT.Size = New System.Drawing.Size(63, 29)
        Me.rbTipoNIT.TabIndex = 6666678
        Me.rbTipoNIT.Text = "NIT"
        Me.rbTipoNIT.UseVisualStyleBackColor = True
        '
        'rbTipoExtranjero
        '
        Me.rbTipoExtranjero.AutoSize = True
        Me.rbTipoExtranjero.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbTipoExtranjero.Location = New System.Drawing.Point(128, 9)
        Me.rbTipoExtranjero.Name = "rbTipoExtranjero"
        Me.rbTipoExtranjero.Size = New System.Drawing.Size(128, 29)
        Me.rbTipoExtranjero.TabIndex = 6666679
        Me.rbTipoExtranjero.Text = "Extranjero"
        Me.rbTipoExtranjero.UseVisualStyleBackColor = True
        '
        'rbTipoPAsaporte
        '
        Me.rbTipoPAsaporte.AutoSize = True
        Me.rbTipoPAsaporte.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbTipoPAsaporte.Location = New System.Drawing.Point(262, 9)
        Me.rbTipoPAsaporte.Name = "rbTipoPAsaporte"
        Me.rbTipoPAsaporte.Size = New System.Drawing.Size(128, 29)
        Me.rbTipoPAsaporte.TabIndex = 6666680
        Me.rbTipoPAsaporte.Text = "Pasaporte"
        Me.rbTipoPAsaporte.UseVisualStyleBackColor = True
        '
        'rbTipoOtro
        '
        Me.rbTipoOtro.AutoSize = True
        Me.rbTipoOtro.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbTipoOtro.Location = New System.Drawing.Point(396, 9)
        Me.rbTipoOtro.Name = "rbTipoOtro"
        Me.rbTipoOtro.Size = New System.Drawing.Size(71, 29)
        Me.rbTipoOtro.TabIndex = 6666681
        Me.rbTipoOtro.Text = "Otro"
        Me.rbTipoOtro.UseVisualStyleBackColor = True
        '
        'gbTipos
        '
        Me.gbTipos.Controls.Add(Me.rbTipoOtro)
        Me.gbTipos.Controls.Add(Me.rbTipoPAsaporte)
        Me.gbTipos.Controls.Add(Me.rbTipoExtranjero)
        Me.gbTipos.Controls.Add(Me.rbTipoCI)
        Me.gbTipos.Controls.Add(Me.rbTipoNIT)
        Me.gbTipos.Location = New System.Drawing.Point(40, 29)
        Me.gbTipos.Name = "gbTipos"
        Me.gbTipos.Size = New System.Drawing.Size(480, 42)
        Me.gbTipos.TabIndex = 6666682
        Me.gbTipos.TabStop = False
        '
        'chbEnContingencia
        '
        Me.chbEnContingencia.AutoSize = True
        Me.chbEnContingencia.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chbEnContingencia.ForeColor = System.Drawing.Color.Red
        Me.chbEnContingencia.Location = New System.Drawing.Point(43, 7)
        Me.chbEnContingencia.Name = "chbEnContingencia"
        Me.chbEnContingencia.Size = New System.Drawing.Size(186, 22)
        Me.chbEnContingencia.TabIndex = 6666683
        Me.chbEnContingencia.Text = "En Contingencia (F1)"
        Me.chbEnContingencia.UseVisualStyleBackColor = True
        Me.chbEnContingencia.Visible = False
        '
        'lblDescuento
        '
        Me.lblDescuento.AutoSize = True
        Me.lblDescuento.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDescuento.Location = New System.Drawing.Point(411, 98)
        Me.lblDescuento.Name = "lblDescuento"
        Me.lblDescuento.Size = New System.Drawing.Size(55, 20)
        Me.lblDescuento.TabIndex = 6666684
        Me.lblDescuento.Text = "Dscto:"
        Me.lblDescuento.Visible = False
        '
        'gb1
        '
        Me.gb1.Controls.Add(Me.lblF8)
        Me.gb1.Controls.Add(Me.txtPropina)
        Me.gb1.Controls.Add(Me.lblPropina)
        Me.gb1.Controls.Add(Me.lblNroFact)
        Me.gb1.Controls.Add(Me.txtNroFact)
        Me.gb1.Controls.Add(Me.butCorreoHotmail)
        Me.gb1.Controls.Add(Me.butcorreoGmail)
        Me.gb1.Controls.Add(Me.butFindNitSIN)
        Me.gb1.Controls.Add(Me.lblDescuento)
        Me.gb1.Controls.Add(Me.lblCorreo)
        Me.gb1.Controls.Add(Me.txtCorreo)
        Me.gb1.Controls.Add(Me.txtComplemento)
        Me.gb1.Controls.Add(Me.lblCel)
        Me.gb1.Controls.Add(Me.txtCel)
        Me.gb1.Controls.Add(Me.txtCambio)
        Me.gb1.Controls.Add(Me.lblCambio)
        Me.gb1.Controls.Add(Me.dtpFecha)
        Me.gb1.Controls.Add(Me.lblNit)
        Me.gb1.Controls.Add(Me.butFindName)
        Me.gb1.Controls.Add(Me.butNombreInput)
        Me.gb1.Controls.Add(Me.btnNitinput)
        Me.gb1.Controls.Add(Me.cboNombre)
        Me.gb1.Controls.Add(Me.Label4)
        Me.gb1.Controls.Add(Me.Label3)
        Me.gb1.Controls.Add(Me.txtMonto)
        Me.gb1.Controls.Add(Me.Label2)
        Me.gb1.Controls.Add(Me.txtNit)
        Me.gb1.Location = New System.Drawing.Point(4, 65)
        Me.gb1.Name = "gb1"
        Me.gb1.Size = New System.Drawing.Size(569, 230)
        Me.gb1.TabIndex = 1
        Me.gb1.TabStop = False
        '
        'lblF8
        '
        Me.lblF8.AutoSize = True
        Me.lblF8.Location = New System.Drawing.Point(474, 10)
        Me.lblF8.Name = "lblF8"
        Me.lblF8.Size = New System.Drawing.Size(25, 13)
        Me.lblF8.TabIndex = 6666689
        Me.lblF8.Text = "(F8)"
        '
        'lblPropina
        '
        Me.lblPropina.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me.lblPropina.Location = New System.Drawing.Point(231, 99)
        Me.lblPropina.Name = "lblPropina"
        Me.lblPropina.Size = New System.Drawing.Size(103, 20)
        Me.lblPropina.TabIndex = 1000000069
        Me.lblPropina.Text = "Propina"
        Me.lblPropina.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblPropina.Visible = False
        '
        'lblNroFact
        '
        Me.lblNroFact.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNroFact.Location = New System.Drawing.Point(486, 191)
        Me.lblNroFact.Name = "lblNroFact"
        Me.lblNroFact.Size = New System.Drawing.Size(36, 20)
        Me.lblNroFact.TabIndex = 1000000068
        Me.lblNroFact.Text = "Nro."
        Me.lblNroFact.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'butCorreoHotmail
        '
        Me.butCorreoHotmail.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butCorreoHotmail.Location = New System.Drawing.Point(470, 165)
        Me.butCorreoHotmail.Name = "butCorreoHotmail"
        Me.butCorreoHotmail.Size = New System.Drawing.Size(88, 23)
        Me.butCorreoHotmail.TabIndex = 1000000066
        Me.butCorreoHotmail.Text = "@hotmail.com"
        Me.butCorreoHotmail.UseVisualStyleBackColor = True
        Me.butCorreoHotmail.Visible = False
        '
        'butcorreoGmail
        '
        Me.butcorreoGmail.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butcorreoGmail.Location = New System.Drawing.Point(470, 140)
        Me.butcorreoGmail.Name = "butcorreoGmail"
        Me.butcorreoGmail.Size = New System.Drawing.Size(88, 23)
        Me.butcorreoGmail.TabIndex = 1000000065
        Me.butcorreoGmail.Text = "@gmail.com"
        Me.butcorreoGmail.UseVisualStyleBackColor = True
        Me.butcorreoGmail.Visible = False
        '
        'cboCuentas
        '
        Me.cboCuentas.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboCuentas.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCuentas.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboCuentas.FormattingEnabled = True
        Me.cboCuentas.Location = New System.Drawing.Point(322, 4)
        Me.cboCuentas.Name = "cboCuentas"
        Me.cboCuentas.Size = New System.Drawing.Size(199, 28)
        Me.cboCuentas.TabIndex = 6666684
        Me.cboCuentas.Visible = False
        '
        'chbImprimirFisico
        '
        Me.chbImprimirFisico.AutoSize = True
        Me.chbImprimirFisico.Checked = True
        Me.chbImprimirFisico.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chbImprimirFisico.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chbImprimirFisico.Location = New System.Drawing.Point(13, 315)
        Me.chbImprimirFisico.Name = "chbImprimirFisico"
        Me.chbImprimirFisico.Size = New System.Drawing.Size(84, 24)
        Me.chbImprimirFisico.TabIndex = 6666685
        Me.chbImprimirFisico.Text = "Imprimir"
        Me.chbImprimirFisico.UseVisualStyleBackColor = True
        '
        'MiMenu
        '
        Me.MiMenu.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.MiMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.butIniciarContingencia})
        Me.MiMenu.Name = "MiMenu"
        Me.MiMenu.ShowImageMargin = False
        Me.MiMenu.Size = New System.Drawing.Size(156, 26)
        '
        'butIniciarContingencia
        '
        Me.butIniciarContingencia.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.butIniciarContingencia.Name = "butIniciarContingencia"
        Me.butIniciarContingencia.Size = New System.Drawing.Size(155, 22)
        Me.butIniciarContingencia.Text = "Iniciar Contingencia"
        '
        'butPropina
        '
        Me.butPropina.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.butPropina.BackgroundImage = CType(resources.GetObject("butPropina.BackgroundImage"), System.Drawing.Image)
        Me.butPropina.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.butPropina.Location = New System.Drawing.Point(387, 302)
        Me.butPropina.Name = "butPropina"
        Me.butPropina.Size = New System.Drawing.Size(58, 61)
        Me.butPropina.TabIndex = 6666686
        Me.butPropina.UseVisualStyleBackColor = True
        '
        'lblEscape
        '
        Me.lblEscape.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblEscape.AutoSize = True
        Me.lblEscape.Location = New System.Drawing.Point(352, 348)
        Me.lblEscape.Name = "lblEscape"
        Me.lblEscape.Size = New System.Drawing.Size(31, 13)
        Me.lblEscape.TabIndex = 6666687
        Me.lblEscape.Text = "(Esc)"
        '
        'lblF5
        '
        Me.lblF5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblF5.AutoSize = True
        Me.lblF5.Location = New System.Drawing.Point(230, 348)
        Me.lblF5.Name = "lblF5"
        Me.lblF5.Size = New System.Drawing.Size(25, 13)
        Me.lblF5.TabIndex = 6666688
        Me.lblF5.Text = "(F5)"
        '
        'txtPropina
        '
        Me.txtPropina.EsUnicoCampo = ""
        Me.txtPropina.EsUnicoCampoID = ""
        Me.txtPropina.EsUnicoID = 0
        Me.txtPropina.EsUnicoTabla = ""
        Me.txtPropina.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPropina.Location = New System.Drawing.Point(243, 119)
        Me.txtPropina.Minimo = 0
        Me.txtPropina.Modificado = False
        Me.txtPropina.Name = "txtPropina"
        Me.txtPropina.Numerico_EsNumerico = True
        Me.txtPropina.Numerico_NumeroDecimales = 0
        Me.txtPropina.Numerico_SeparadorMiles = False
        Me.txtPropina.Obligatorio = False
        Me.txtPropina.ParametroID = 0
        Me.txtPropina.ReadOnly = True
        Me.txtPropina.Size = New System.Drawing.Size(81, 26)
        Me.txtPropina.TabIndex = 1000000070
        Me.txtPropina.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtPropina.ValorMaximo = 0R
        Me.txtPropina.ValorMinimo = 0R
        Me.txtPropina.Visible = False
        '
        'txtNroFact
        '
        Me.txtNroFact.EsUnicoCampo = ""
        Me.txtNroFact.EsUnicoCampoID = ""
        Me.txtNroFact.EsUnicoID = 0
        Me.txtNroFact.EsUnicoTabla = ""
        Me.txtNroFact.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNroFact.Location = New System.Drawing.Point(417, 188)
        Me.txtNroFact.Minimo = 0
        Me.txtNroFact.Modificado = False
        Me.txtNroFact.Name = "txtNroFact"
        Me.txtNroFact.Numerico_EsNumerico = False
        Me.txtNroFact.Numerico_NumeroDecimales = 0
        Me.txtNroFact.Numerico_SeparadorMiles = False
        Me.txtNroFact.Obligatorio = False
        Me.txtNroFact.ParametroID = 0
        Me.txtNroFact.Size = New System.Drawing.Size(69, 26)
        Me.txtNroFact.TabIndex = 42
        Me.txtNroFact.Text = "0"
        Me.txtNroFact.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtNroFact.ValorMaximo = 0R
        Me.txtNroFact.ValorMinimo = 0R
        Me.txtNroFact.Visible = False
        '
        'txtCorreo
        '
        Me.txtCorreo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        txtCorreoBannerTextInfo1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        txtCorreoBannerTextInfo1.Text = "Correo del cliente (opcional)"
        txtCorreoBannerTextInfo1.Visible = True
        Me.BannerTextProvider1.SetBannerText(Me.txtCorreo, txtCorreoBannerTextInfo1)
        Me.txtCorreo.EsUnicoCampo = ""
        Me.txtCorreo.EsUnicoCampoID = ""
        Me.txtCorreo.EsUnicoID = 0
        Me.txtCorreo.EsUnicoTabla = ""
        Me.txtCorreo.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCorreo.Location = New System.Drawing.Point(73, 149)
        Me.txtCorreo.MaxLength = 200
        Me.txtCorreo.Minimo = 0
        Me.txtCorreo.Modificado = False
        Me.txtCorreo.Name = "txtCorreo"
        Me.txtCorreo.Numerico_EsNumerico = False
        Me.txtCorreo.Numerico_NumeroDecimales = 0
        Me.txtCorreo.Numerico_SeparadorMiles = False
        Me.txtCorreo.Obligatorio = False
        Me.txtCorreo.ParametroID = 0
        Me.txtCorreo.Size = New System.Drawing.Size(384, 26)
        Me.txtCorreo.TabIndex = 4
        Me.txtCorreo.ValorMaximo = 0R
        Me.txtCorreo.ValorMinimo = 0R
        '
        'txtComplemento
        '
        Me.txtComplemento.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        txtComplementoBannerTextInfo1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        txtComplementoBannerTextInfo1.Text = "Complemento"
        txtComplementoBannerTextInfo1.Visible = True
        Me.BannerTextProvider1.SetBannerText(Me.txtComplemento, txtComplementoBannerTextInfo1)
        Me.txtComplemento.EsUnicoCampo = ""
        Me.txtComplemento.EsUnicoCampoID = ""
        Me.txtComplemento.EsUnicoID = 0
        Me.txtComplemento.EsUnicoTabla = ""
        Me.txtComplemento.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtComplemento.Location = New System.Drawing.Point(394, 25)
        Me.txtComplemento.MaxLength = 16
        Me.txtComplemento.Minimo = 0
        Me.txtComplemento.Modificado = False
        Me.txtComplemento.Name = "txtComplemento"
        Me.txtComplemento.Numerico_EsNumerico = False
        Me.txtComplemento.Numerico_NumeroDecimales = 0
        Me.txtComplemento.Numerico_SeparadorMiles = False
        Me.txtComplemento.Obligatorio = False
        Me.txtComplemento.ParametroID = 0
        Me.txtComplemento.Size = New System.Drawing.Size(69, 26)
        Me.txtComplemento.TabIndex = 6666673
        Me.txtComplemento.ValorMaximo = 0R
        Me.txtComplemento.ValorMinimo = 0R
        '
        'txtCel
        '
        txtCelBannerTextInfo1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        txtCelBannerTextInfo1.Text = "Celular (opcional)"
        txtCelBannerTextInfo1.Visible = True
        Me.BannerTextProvider1.SetBannerText(Me.txtCel, txtCelBannerTextInfo1)
        Me.txtCel.EsUnicoCampo = ""
        Me.txtCel.EsUnicoCampoID = ""
        Me.txtCel.EsUnicoID = 0
        Me.txtCel.EsUnicoTabla = ""
        Me.txtCel.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCel.Location = New System.Drawing.Point(73, 187)
        Me.txtCel.MaxLength = 20
        Me.txtCel.Minimo = 0
        Me.txtCel.Modificado = False
        Me.txtCel.Name = "txtCel"
        Me.txtCel.Numerico_EsNumerico = True
        Me.txtCel.Numerico_NumeroDecimales = 0
        Me.txtCel.Numerico_SeparadorMiles = False
        Me.txtCel.Obligatorio = False
        Me.txtCel.ParametroID = 0
        Me.txtCel.Size = New System.Drawing.Size(178, 26)
        Me.txtCel.TabIndex = 5
        Me.txtCel.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtCel.ValorMaximo = 0R
        Me.txtCel.ValorMinimo = 0R
        '
        'txtCambio
        '
        Me.txtCambio.EsUnicoCampo = ""
        Me.txtCambio.EsUnicoCampoID = ""
        Me.txtCambio.EsUnicoID = 0
        Me.txtCambio.EsUnicoTabla = ""
        Me.txtCambio.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCambio.Location = New System.Drawing.Point(331, 119)
        Me.txtCambio.Minimo = 0
        Me.txtCambio.Modificado = False
        Me.txtCambio.Name = "txtCambio"
        Me.txtCambio.Numerico_EsNumerico = True
        Me.txtCambio.Numerico_NumeroDecimales = 0
        Me.txtCambio.Numerico_SeparadorMiles = False
        Me.txtCambio.Obligatorio = False
        Me.txtCambio.ParametroID = 0
        Me.txtCambio.ReadOnly = True
        Me.txtCambio.Size = New System.Drawing.Size(81, 26)
        Me.txtCambio.TabIndex = 9999
        Me.txtCambio.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtCambio.ValorMaximo = 0R
        Me.txtCambio.ValorMinimo = 0R
        Me.txtCambio.Visible = False
        '
        'cboNombre
        '
        Me.cboNombre.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboNombre.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cboNombre.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboNombre.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me.cboNombre.FormattingEnabled = True
        Me.cboNombre.Location = New System.Drawing.Point(73, 67)
        Me.cboNombre.MaxLength = 250
        Me.cboNombre.Name = "cboNombre"
        Me.cboNombre.Size = New System.Drawing.Size(393, 28)
        Me.cboNombre.TabIndex = 3
        '
        'txtMonto
        '
        Me.txtMonto.EsUnicoCampo = ""
        Me.txtMonto.EsUnicoCampoID = ""
        Me.txtMonto.EsUnicoID = 0
        Me.txtMonto.EsUnicoTabla = ""
        Me.txtMonto.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMonto.Location = New System.Drawing.Point(73, 108)
        Me.txtMonto.Minimo = 0
        Me.txtMonto.Modificado = False
        Me.txtMonto.Name = "txtMonto"
        Me.txtMonto.Numerico_EsNumerico = True
        Me.txtMonto.Numerico_NumeroDecimales = 0
        Me.txtMonto.Numerico_SeparadorMiles = False
        Me.txtMonto.Obligatorio = False
        Me.txtMonto.ParametroID = 0
        Me.txtMonto.ReadOnly = True
        Me.txtMonto.Size = New System.Drawing.Size(102, 26)
        Me.txtMonto.TabIndex = 6666666
        Me.txtMonto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtMonto.ValorMaximo = 0R
        Me.txtMonto.ValorMinimo = 0R
        '
        'txtNit
        '
        Me.txtNit.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtNit.EsUnicoCampo = ""
        Me.txtNit.EsUnicoCampoID = ""
        Me.txtNit.EsUnicoID = 0
        Me.txtNit.EsUnicoTabla = ""
        Me.txtNit.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNit.Location = New System.Drawing.Point(73, 25)
        Me.txtNit.MaxLength = 16
        Me.txtNit.Minimo = 0
        Me.txtNit.Modificado = False
        Me.txtNit.Name = "txtNit"
        Me.txtNit.Numerico_EsNumerico = True
        Me.txtNit.Numerico_NumeroDecimales = 0
        Me.txtNit.Numerico_SeparadorMiles = False
        Me.txtNit.Obligatorio = False
        Me.txtNit.ParametroID = 0
        Me.txtNit.Size = New System.Drawing.Size(316, 26)
        Me.txtNit.TabIndex = 2
        Me.txtNit.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtNit.ValorMaximo = 0R
        Me.txtNit.ValorMinimo = 0R
        '
        'frmFacturacion1
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(579, 365)
        Me.ControlBox = False
        Me.Controls.Add(Me.butClose)
        Me.Controls.Add(Me.butImprimirFactura)
        Me.Controls.Add(Me.lblF5)
        Me.Controls.Add(Me.butPropina)
        Me.Controls.Add(Me.chbImprimirFisico)
        Me.Controls.Add(Me.cboCuentas)
        Me.Controls.Add(Me.butCancelar)
        Me.Controls.Add(Me.chbEnContingencia)
        Me.Controls.Add(Me.gbTipos)
        Me.Controls.Add(Me.gb1)
        Me.Controls.Add(Me.lblEscape)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmFacturacion1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Facturación"
        Me.gbTipos.ResumeLayout(False)
        Me.gbTipos.PerformLayout()
        Me.gb1.ResumeLayout(False)
        Me.gb1.PerformLayout()
        Me.MiMenu.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub


End Class
