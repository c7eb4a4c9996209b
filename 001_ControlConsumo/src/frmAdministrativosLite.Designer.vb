<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAdministrativosLite
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAdministrativosLite))
        Me.Button9 = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.Button7 = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.butAnularFactura = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.butCodigoFacturacion = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.butReporte = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.butProductos = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtTipoCambio = New System.Windows.Forms.TextBox()
        Me.Button2 = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.butControlCaja = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.butCerrarTurno = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.butExportar = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.butAbrirCaja = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.Button10 = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.ButAjustes = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.butClientes = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.butImportar = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.butMesas = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.butMovimientos = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.butAbrirUltimoTurno = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.butGastos = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.butReimprimirTurnos = New Syncfusion.Windows.Forms.ButtonAdv()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Button9
        '
        Me.Button9.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Metro
        Me.Button9.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Button9.BeforeTouchSize = New System.Drawing.Size(136, 120)
        Me.Button9.Image = CType(resources.GetObject("Button9.Image"), System.Drawing.Image)
        Me.Button9.Location = New System.Drawing.Point(20, 425)
        Me.Button9.Name = "Button9"
        Me.Button9.Office2010ColorScheme = Syncfusion.Windows.Forms.Office2010Theme.Silver
        Me.Button9.Size = New System.Drawing.Size(136, 120)
        Me.Button9.TabIndex = 18
        Me.Button9.Text = "Configuracion"
        Me.Button9.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.Button9.ThemeName = "Office2010"
        Me.Button9.UseVisualStyle = True
        Me.Button9.UseVisualStyleBackColor = False
        '
        'Button7
        '
        Me.Button7.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Metro
        Me.Button7.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Button7.BeforeTouchSize = New System.Drawing.Size(136, 120)
        Me.Button7.Image = Global.ControlConsumo.My.Resources.Resources.financeiro
        Me.Button7.Location = New System.Drawing.Point(157, 184)
        Me.Button7.Name = "Button7"
        Me.Button7.Office2010ColorScheme = Syncfusion.Windows.Forms.Office2010Theme.Silver
        Me.Button7.Size = New System.Drawing.Size(136, 120)
        Me.Button7.TabIndex = 16
        Me.Button7.Text = "Cuentas"
        Me.Button7.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.Button7.ThemeName = "Office2010"
        Me.Button7.UseVisualStyle = True
        Me.Button7.UseVisualStyleBackColor = False
        '
        'butAnularFactura
        '
        Me.butAnularFactura.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Metro
        Me.butAnularFactura.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.butAnularFactura.BeforeTouchSize = New System.Drawing.Size(136, 120)
        Me.butAnularFactura.Image = CType(resources.GetObject("butAnularFactura.Image"), System.Drawing.Image)
        Me.butAnularFactura.Location = New System.Drawing.Point(294, 425)
        Me.butAnularFactura.Name = "butAnularFactura"
        Me.butAnularFactura.Office2010ColorScheme = Syncfusion.Windows.Forms.Office2010Theme.Silver
        Me.butAnularFactura.Size = New System.Drawing.Size(136, 120)
        Me.butAnularFactura.TabIndex = 15
        Me.butAnularFactura.Text = "Anular Facturas"
        Me.butAnularFactura.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.butAnularFactura.ThemeName = "Office2010"
        Me.butAnularFactura.UseVisualStyle = True
        Me.butAnularFactura.UseVisualStyleBackColor = False
        '
        'butCodigoFacturacion
        '
        Me.butCodigoFacturacion.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Metro
        Me.butCodigoFacturacion.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.butCodigoFacturacion.BeforeTouchSize = New System.Drawing.Size(136, 120)
        Me.butCodigoFacturacion.Image = CType(resources.GetObject("butCodigoFacturacion.Image"), System.Drawing.Image)
        Me.butCodigoFacturacion.Location = New System.Drawing.Point(157, 425)
        Me.butCodigoFacturacion.Name = "butCodigoFacturacion"
        Me.butCodigoFacturacion.Office2010ColorScheme = Syncfusion.Windows.Forms.Office2010Theme.Silver
        Me.butCodigoFacturacion.Size = New System.Drawing.Size(136, 120)
        Me.butCodigoFacturacion.TabIndex = 13
        Me.butCodigoFacturacion.Text = "Codigos Facturacion"
        Me.butCodigoFacturacion.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.butCodigoFacturacion.ThemeName = "Office2010"
        Me.butCodigoFacturacion.UseVisualStyle = True
        Me.butCodigoFacturacion.UseVisualStyleBackColor = False
        '
        'butReporte
        '
        Me.butReporte.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Metro
        Me.butReporte.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.butReporte.BeforeTouchSize = New System.Drawing.Size(136, 120)
        Me.butReporte.Image = Global.ControlConsumo.My.Resources.Resources.Reportes
        Me.butReporte.Location = New System.Drawing.Point(294, 184)
        Me.butReporte.Name = "butReporte"
        Me.butReporte.Office2010ColorScheme = Syncfusion.Windows.Forms.Office2010Theme.Silver
        Me.butReporte.Size = New System.Drawing.Size(136, 120)
        Me.butReporte.TabIndex = 3
        Me.butReporte.Text = "Reportes"
        Me.butReporte.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.butReporte.ThemeName = "Office2010"
        Me.butReporte.UseVisualStyle = True
        Me.butReporte.UseVisualStyleBackColor = False
        '
        'butProductos
        '
        Me.butProductos.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Metro
        Me.butProductos.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.butProductos.BeforeTouchSize = New System.Drawing.Size(136, 120)
        Me.butProductos.Image = Global.ControlConsumo.My.Resources.Resources.Prods
        Me.butProductos.Location = New System.Drawing.Point(20, 184)
        Me.butProductos.Name = "butProductos"
        Me.butProductos.Office2010ColorScheme = Syncfusion.Windows.Forms.Office2010Theme.Silver
        Me.butProductos.Size = New System.Drawing.Size(136, 120)
        Me.butProductos.TabIndex = 0
        Me.butProductos.Text = "Productos"
        Me.butProductos.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.butProductos.ThemeName = "Office2010"
        Me.butProductos.UseVisualStyle = True
        Me.butProductos.UseVisualStyleBackColor = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(569, 394)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(85, 16)
        Me.Label5.TabIndex = 145
        Me.Label5.Text = "Tipo Cambio"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtTipoCambio
        '
        Me.txtTipoCambio.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTipoCambio.Location = New System.Drawing.Point(580, 413)
        Me.txtTipoCambio.Name = "txtTipoCambio"
        Me.txtTipoCambio.Size = New System.Drawing.Size(68, 26)
        Me.txtTipoCambio.TabIndex = 144
        '
        'Button2
        '
        Me.Button2.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Metro
        Me.Button2.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Button2.BeforeTouchSize = New System.Drawing.Size(136, 120)
        Me.Button2.Image = Global.ControlConsumo.My.Resources.Resources.Suit
        Me.Button2.Location = New System.Drawing.Point(20, 304)
        Me.Button2.Name = "Button2"
        Me.Button2.Office2010ColorScheme = Syncfusion.Windows.Forms.Office2010Theme.Silver
        Me.Button2.Size = New System.Drawing.Size(136, 120)
        Me.Button2.TabIndex = 146
        Me.Button2.Text = "Personal"
        Me.Button2.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.Button2.ThemeName = "Office2010"
        Me.Button2.UseVisualStyle = True
        Me.Button2.UseVisualStyleBackColor = False
        '
        'butControlCaja
        '
        Me.butControlCaja.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Metro
        Me.butControlCaja.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.butControlCaja.BeforeTouchSize = New System.Drawing.Size(136, 120)
        Me.butControlCaja.Image = CType(resources.GetObject("butControlCaja.Image"), System.Drawing.Image)
        Me.butControlCaja.Location = New System.Drawing.Point(294, 304)
        Me.butControlCaja.Name = "butControlCaja"
        Me.butControlCaja.Office2010ColorScheme = Syncfusion.Windows.Forms.Office2010Theme.Silver
        Me.butControlCaja.Size = New System.Drawing.Size(136, 120)
        Me.butControlCaja.TabIndex = 147
        Me.butControlCaja.Text = "Control de Caja"
        Me.butControlCaja.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.butControlCaja.ThemeName = "Office2010"
        Me.butControlCaja.UseVisualStyle = True
        Me.butControlCaja.UseVisualStyleBackColor = False
        '
        'PictureBox1
        '
        Me.PictureBox1.BackgroundImage = Global.ControlConsumo.My.Resources.Resources.Logo_Transparente
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox1.Location = New System.Drawing.Point(20, 17)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(424, 161)
        Me.PictureBox1.TabIndex = 148
        Me.PictureBox1.TabStop = False
        '
        'butCerrarTurno
        '
        Me.butCerrarTurno.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Metro
        Me.butCerrarTurno.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.butCerrarTurno.BeforeTouchSize = New System.Drawing.Size(80, 50)
        Me.butCerrarTurno.Location = New System.Drawing.Point(570, 185)
        Me.butCerrarTurno.Name = "butCerrarTurno"
        Me.butCerrarTurno.Office2010ColorScheme = Syncfusion.Windows.Forms.Office2010Theme.Silver
        Me.butCerrarTurno.Size = New System.Drawing.Size(80, 50)
        Me.butCerrarTurno.TabIndex = 150
        Me.butCerrarTurno.Text = "Cerrar turno"
        Me.butCerrarTurno.ThemeName = "Office2010"
        Me.butCerrarTurno.UseVisualStyle = True
        Me.butCerrarTurno.UseVisualStyleBackColor = False
        '
        'butExportar
        '
        Me.butExportar.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Metro
        Me.butExportar.BeforeTouchSize = New System.Drawing.Size(80, 50)
        Me.butExportar.Location = New System.Drawing.Point(570, 241)
        Me.butExportar.Name = "butExportar"
        Me.butExportar.Office2010ColorScheme = Syncfusion.Windows.Forms.Office2010Theme.Silver
        Me.butExportar.Size = New System.Drawing.Size(80, 50)
        Me.butExportar.TabIndex = 151
        Me.butExportar.Text = "Exportar BD"
        Me.butExportar.ThemeName = "Office2010"
        Me.butExportar.UseVisualStyle = True
        Me.butExportar.UseVisualStyleBackColor = True
        '
        'butAbrirCaja
        '
        Me.butAbrirCaja.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Metro
        Me.butAbrirCaja.BeforeTouchSize = New System.Drawing.Size(136, 120)
        Me.butAbrirCaja.Image = CType(resources.GetObject("butAbrirCaja.Image"), System.Drawing.Image)
        Me.butAbrirCaja.Location = New System.Drawing.Point(431, 425)
        Me.butAbrirCaja.Name = "butAbrirCaja"
        Me.butAbrirCaja.Office2010ColorScheme = Syncfusion.Windows.Forms.Office2010Theme.Silver
        Me.butAbrirCaja.Size = New System.Drawing.Size(136, 120)
        Me.butAbrirCaja.TabIndex = 152
        Me.butAbrirCaja.Text = "Abrir Caja"
        Me.butAbrirCaja.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.butAbrirCaja.ThemeName = "Office2010"
        Me.butAbrirCaja.UseVisualStyle = True
        Me.butAbrirCaja.UseVisualStyleBackColor = True
        '
        'Button10
        '
        Me.Button10.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Metro
        Me.Button10.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Button10.BeforeTouchSize = New System.Drawing.Size(136, 120)
        Me.Button10.Image = CType(resources.GetObject("Button10.Image"), System.Drawing.Image)
        Me.Button10.Location = New System.Drawing.Point(431, 184)
        Me.Button10.Name = "Button10"
        Me.Button10.Office2010ColorScheme = Syncfusion.Windows.Forms.Office2010Theme.Silver
        Me.Button10.Size = New System.Drawing.Size(136, 120)
        Me.Button10.TabIndex = 153
        Me.Button10.Text = "Manual de ayuda"
        Me.Button10.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.Button10.ThemeName = "Office2010"
        Me.Button10.UseVisualStyle = True
        Me.Button10.UseVisualStyleBackColor = False
        '
        'ButAjustes
        '
        Me.ButAjustes.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Metro
        Me.ButAjustes.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.ButAjustes.BeforeTouchSize = New System.Drawing.Size(136, 120)
        Me.ButAjustes.Image = CType(resources.GetObject("ButAjustes.Image"), System.Drawing.Image)
        Me.ButAjustes.Location = New System.Drawing.Point(431, 304)
        Me.ButAjustes.Name = "ButAjustes"
        Me.ButAjustes.Office2010ColorScheme = Syncfusion.Windows.Forms.Office2010Theme.Silver
        Me.ButAjustes.Size = New System.Drawing.Size(136, 120)
        Me.ButAjustes.TabIndex = 154
        Me.ButAjustes.Text = "Ajustes de Inventarios"
        Me.ButAjustes.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.ButAjustes.ThemeName = "Office2010"
        Me.ButAjustes.UseVisualStyle = True
        Me.ButAjustes.UseVisualStyleBackColor = False
        Me.ButAjustes.Visible = False
        '
        'PictureBox2
        '
        Me.PictureBox2.BackgroundImage = Global.ControlConsumo.My.Resources.Resources.Welravio
        Me.PictureBox2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox2.Location = New System.Drawing.Point(450, 30)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(205, 144)
        Me.PictureBox2.TabIndex = 156
        Me.PictureBox2.TabStop = False
        '
        'butClientes
        '
        Me.butClientes.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Metro
        Me.butClientes.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.butClientes.BeforeTouchSize = New System.Drawing.Size(136, 120)
        Me.butClientes.Image = Global.ControlConsumo.My.Resources.Resources.Clientes
        Me.butClientes.Location = New System.Drawing.Point(157, 304)
        Me.butClientes.Name = "butClientes"
        Me.butClientes.Office2010ColorScheme = Syncfusion.Windows.Forms.Office2010Theme.Silver
        Me.butClientes.Size = New System.Drawing.Size(136, 120)
        Me.butClientes.TabIndex = 163
        Me.butClientes.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.butClientes.ThemeName = "Office2010"
        Me.butClientes.UseVisualStyle = True
        Me.butClientes.UseVisualStyleBackColor = False
        '
        'butImportar
        '
        Me.butImportar.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Metro
        Me.butImportar.BeforeTouchSize = New System.Drawing.Size(80, 33)
        Me.butImportar.Location = New System.Drawing.Point(575, 512)
        Me.butImportar.Name = "butImportar"
        Me.butImportar.Office2010ColorScheme = Syncfusion.Windows.Forms.Office2010Theme.Silver
        Me.butImportar.Size = New System.Drawing.Size(80, 33)
        Me.butImportar.TabIndex = 164
        Me.butImportar.Text = "Importar"
        Me.butImportar.ThemeName = "Office2010"
        Me.butImportar.UseVisualStyle = True
        Me.butImportar.UseVisualStyleBackColor = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'BackgroundWorker1
        '
        '
        'butMesas
        '
        Me.butMesas.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Metro
        Me.butMesas.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.butMesas.BeforeTouchSize = New System.Drawing.Size(136, 120)
        Me.butMesas.Image = Global.ControlConsumo.My.Resources.Resources.table
        Me.butMesas.Location = New System.Drawing.Point(431, 304)
        Me.butMesas.Name = "butMesas"
        Me.butMesas.Office2010ColorScheme = Syncfusion.Windows.Forms.Office2010Theme.Silver
        Me.butMesas.Size = New System.Drawing.Size(136, 120)
        Me.butMesas.TabIndex = 165
        Me.butMesas.Text = "Mesas"
        Me.butMesas.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.butMesas.ThemeName = "Office2010"
        Me.butMesas.UseVisualStyle = True
        Me.butMesas.UseVisualStyleBackColor = True
        Me.butMesas.Visible = False
        '
        'butMovimientos
        '
        Me.butMovimientos.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Metro
        Me.butMovimientos.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.butMovimientos.BackgroundImage = Global.ControlConsumo.My.Resources.Resources.Payment
        Me.butMovimientos.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.butMovimientos.BeforeTouchSize = New System.Drawing.Size(136, 120)
        Me.butMovimientos.Location = New System.Drawing.Point(431, 425)
        Me.butMovimientos.Name = "butMovimientos"
        Me.butMovimientos.Office2010ColorScheme = Syncfusion.Windows.Forms.Office2010Theme.Silver
        Me.butMovimientos.Size = New System.Drawing.Size(136, 120)
        Me.butMovimientos.TabIndex = 166
        Me.butMovimientos.Text = "Movimientos"
        Me.butMovimientos.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.butMovimientos.ThemeName = "Office2010"
        Me.butMovimientos.UseVisualStyle = True
        Me.butMovimientos.UseVisualStyleBackColor = True
        '
        'butAbrirUltimoTurno
        '
        Me.butAbrirUltimoTurno.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Metro
        Me.butAbrirUltimoTurno.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.butAbrirUltimoTurno.BeforeTouchSize = New System.Drawing.Size(80, 50)
        Me.butAbrirUltimoTurno.Location = New System.Drawing.Point(570, 185)
        Me.butAbrirUltimoTurno.Name = "butAbrirUltimoTurno"
        Me.butAbrirUltimoTurno.Office2010ColorScheme = Syncfusion.Windows.Forms.Office2010Theme.Silver
        Me.butAbrirUltimoTurno.Size = New System.Drawing.Size(80, 50)
        Me.butAbrirUltimoTurno.TabIndex = 150
        Me.butAbrirUltimoTurno.Text = "Reabrir Turno"
        Me.butAbrirUltimoTurno.ThemeName = "Office2010"
        Me.butAbrirUltimoTurno.UseVisualStyle = True
        Me.butAbrirUltimoTurno.UseVisualStyleBackColor = False
        '
        'butGastos
        '
        Me.butGastos.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Metro
        Me.butGastos.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.butGastos.BeforeTouchSize = New System.Drawing.Size(136, 120)
        Me.butGastos.Image = CType(resources.GetObject("butGastos.Image"), System.Drawing.Image)
        Me.butGastos.Location = New System.Drawing.Point(157, 304)
        Me.butGastos.Name = "butGastos"
        Me.butGastos.Office2010ColorScheme = Syncfusion.Windows.Forms.Office2010Theme.Silver
        Me.butGastos.Size = New System.Drawing.Size(136, 120)
        Me.butGastos.TabIndex = 167
        Me.butGastos.Text = "Gastos"
        Me.butGastos.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.butGastos.ThemeName = "Office2010"
        Me.butGastos.UseVisualStyle = True
        Me.butGastos.UseVisualStyleBackColor = False
        '
        'butReimprimirTurnos
        '
        Me.butReimprimirTurnos.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butReimprimirTurnos.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Metro
        Me.butReimprimirTurnos.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.butReimprimirTurnos.BeforeTouchSize = New System.Drawing.Size(64, 72)
        Me.butReimprimirTurnos.Image = CType(resources.GetObject("butReimprimirTurnos.Image"), System.Drawing.Image)
        Me.butReimprimirTurnos.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.butReimprimirTurnos.Location = New System.Drawing.Point(575, 297)
        Me.butReimprimirTurnos.Name = "butReimprimirTurnos"
        Me.butReimprimirTurnos.Office2010ColorScheme = Syncfusion.Windows.Forms.Office2010Theme.Silver
        Me.butReimprimirTurnos.Size = New System.Drawing.Size(64, 72)
        Me.butReimprimirTurnos.TabIndex = 171
        Me.butReimprimirTurnos.Text = "Turnos"
        Me.butReimprimirTurnos.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.butReimprimirTurnos.ThemeName = "Office2010"
        Me.butReimprimirTurnos.UseVisualStyle = True
        Me.butReimprimirTurnos.UseVisualStyleBackColor = True
        '
        'frmAdministrativosLite
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(658, 550)
        Me.Controls.Add(Me.butReimprimirTurnos)
        Me.Controls.Add(Me.butGastos)
        Me.Controls.Add(Me.butMovimientos)
        Me.Controls.Add(Me.butImportar)
        Me.Controls.Add(Me.butClientes)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.Button10)
        Me.Controls.Add(Me.butAbrirCaja)
        Me.Controls.Add(Me.butExportar)
        Me.Controls.Add(Me.butControlCaja)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtTipoCambio)
        Me.Controls.Add(Me.Button9)
        Me.Controls.Add(Me.Button7)
        Me.Controls.Add(Me.butAnularFactura)
        Me.Controls.Add(Me.butCodigoFacturacion)
        Me.Controls.Add(Me.butReporte)
        Me.Controls.Add(Me.butProductos)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.butCerrarTurno)
        Me.Controls.Add(Me.butMesas)
        Me.Controls.Add(Me.butAbrirUltimoTurno)
        Me.Controls.Add(Me.ButAjustes)
        Me.Name = "frmAdministrativosLite"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Administrativos"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtTipoCambio As System.Windows.Forms.TextBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents butCerrarTurno As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents butProductos As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents butReporte As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents butCodigoFacturacion As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents butAnularFactura As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents Button7 As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents Button9 As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents Button2 As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents butControlCaja As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents butExportar As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents butAbrirCaja As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents Button10 As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents ButAjustes As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents butClientes As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents butImportar As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents butMesas As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents butMovimientos As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents butAbrirUltimoTurno As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents butGastos As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents butReimprimirTurnos As Syncfusion.Windows.Forms.ButtonAdv
End Class
