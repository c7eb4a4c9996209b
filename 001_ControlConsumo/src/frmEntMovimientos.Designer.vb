<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEntMovimientos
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
        Dim MontoLabel As System.Windows.Forms.Label
        Dim DescripcionLabel As System.Windows.Forms.Label
        Dim ObservacionLabel As System.Windows.Forms.Label
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim FechaLabel As System.Windows.Forms.Label
        Me.MontoCuadroDeTexto = New ControlConsumo.CuadroDeTexto
        Me.txtDescripcion = New ControlConsumo.CuadroDeTexto
        Me.txtObservacion = New ControlConsumo.CuadroDeTexto
        Me.RdbMovimiento = New System.Windows.Forms.RadioButton
        Me.RdbAjuste = New System.Windows.Forms.RadioButton
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.FechaDateTimePicker = New System.Windows.Forms.DateTimePicker
        Me.cboCtasIni = New ControlConsumo.ComboSYBEMEX
        Me.ctaInicial = New System.Windows.Forms.Label
        Me.lbBsMonto = New System.Windows.Forms.Label
        Me.LbDolMonto = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.cboCtasFin = New ControlConsumo.ComboSYBEMEX
        Me.LbImporte = New System.Windows.Forms.Label
        Me.TxtImporte = New System.Windows.Forms.TextBox
        Me.lbBoliImporte = New System.Windows.Forms.Label
        Me.LbDolaresImporte = New System.Windows.Forms.Label
        Me.chbCambioDolares = New System.Windows.Forms.CheckBox
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.tsDetalleCompra = New System.Windows.Forms.ToolStrip
        Me.tsbDetalleCompraInsertar = New System.Windows.Forms.ToolStripButton
        Me.tsbDetalleCompraEliminar = New System.Windows.Forms.ToolStripButton
        Me.dgvMovimientos_Turnos = New System.Windows.Forms.DataGridView
        Me.TabControl1 = New System.Windows.Forms.TabControl
        MontoLabel = New System.Windows.Forms.Label
        DescripcionLabel = New System.Windows.Forms.Label
        ObservacionLabel = New System.Windows.Forms.Label
        FechaLabel = New System.Windows.Forms.Label
        Me.GroupBox1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.tsDetalleCompra.SuspendLayout()
        CType(Me.dgvMovimientos_Turnos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtTodoCorrecto
        '
        Me.txtTodoCorrecto.BackColor = System.Drawing.Color.White
        '
        'FechaLabel
        '
        FechaLabel.AutoSize = True
        FechaLabel.Location = New System.Drawing.Point(53, 54)
        FechaLabel.Name = "FechaLabel"
        FechaLabel.Size = New System.Drawing.Size(40, 13)
        FechaLabel.TabIndex = 1000000002
        FechaLabel.Text = "Fecha:"
        '
        'MontoLabel
        '
        MontoLabel.AutoSize = True
        MontoLabel.Location = New System.Drawing.Point(53, 177)
        MontoLabel.Name = "MontoLabel"
        MontoLabel.Size = New System.Drawing.Size(40, 13)
        MontoLabel.TabIndex = 1000000004
        MontoLabel.Text = "Monto:"
        '
        'DescripcionLabel
        '
        DescripcionLabel.AutoSize = True
        DescripcionLabel.Location = New System.Drawing.Point(27, 228)
        DescripcionLabel.Name = "DescripcionLabel"
        DescripcionLabel.Size = New System.Drawing.Size(66, 13)
        DescripcionLabel.TabIndex = 1000000006
        DescripcionLabel.Text = "Descripcion:"
        '
        'ObservacionLabel
        '
        ObservacionLabel.AutoSize = True
        ObservacionLabel.Location = New System.Drawing.Point(3, 256)
        ObservacionLabel.Name = "ObservacionLabel"
        ObservacionLabel.Size = New System.Drawing.Size(90, 13)
        ObservacionLabel.TabIndex = 1000000008
        ObservacionLabel.Text = "Nro Recibo/Fact:"
        '
        'MontoCuadroDeTexto
        '
        Me.MontoCuadroDeTexto.BackColor = System.Drawing.Color.White
        Me.MontoCuadroDeTexto.EsUnicoCampo = ""
        Me.MontoCuadroDeTexto.EsUnicoCampoID = ""
        Me.MontoCuadroDeTexto.EsUnicoID = 0
        Me.MontoCuadroDeTexto.EsUnicoTabla = ""
        Me.MontoCuadroDeTexto.Location = New System.Drawing.Point(95, 173)
        Me.MontoCuadroDeTexto.Minimo = 0
        Me.MontoCuadroDeTexto.Modificado = False
        Me.MontoCuadroDeTexto.Name = "MontoCuadroDeTexto"
        Me.MontoCuadroDeTexto.Numerico_EsNumerico = True
        Me.MontoCuadroDeTexto.Numerico_NumeroDecimales = 2
        Me.MontoCuadroDeTexto.Numerico_SeparadorMiles = False
        Me.MontoCuadroDeTexto.Obligatorio = False
        Me.MontoCuadroDeTexto.ParametroID = 0
        Me.MontoCuadroDeTexto.Size = New System.Drawing.Size(121, 20)
        Me.MontoCuadroDeTexto.TabIndex = 2
        Me.MontoCuadroDeTexto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.MontoCuadroDeTexto.ValorMaximo = 0
        Me.MontoCuadroDeTexto.ValorMinimo = 0
        '
        'txtDescripcion
        '
        Me.txtDescripcion.EsUnicoCampo = ""
        Me.txtDescripcion.EsUnicoCampoID = ""
        Me.txtDescripcion.EsUnicoID = 0
        Me.txtDescripcion.EsUnicoTabla = ""
        Me.txtDescripcion.Location = New System.Drawing.Point(95, 225)
        Me.txtDescripcion.MaxLength = 50
        Me.txtDescripcion.Minimo = 0
        Me.txtDescripcion.Modificado = False
        Me.txtDescripcion.Name = "txtDescripcion"
        Me.txtDescripcion.Numerico_EsNumerico = False
        Me.txtDescripcion.Numerico_NumeroDecimales = 0
        Me.txtDescripcion.Numerico_SeparadorMiles = False
        Me.txtDescripcion.Obligatorio = False
        Me.txtDescripcion.ParametroID = 0
        Me.txtDescripcion.Size = New System.Drawing.Size(260, 20)
        Me.txtDescripcion.TabIndex = 3
        Me.txtDescripcion.ValorMaximo = 0
        Me.txtDescripcion.ValorMinimo = 0
        '
        'txtObservacion
        '
        Me.txtObservacion.EsUnicoCampo = ""
        Me.txtObservacion.EsUnicoCampoID = ""
        Me.txtObservacion.EsUnicoID = 0
        Me.txtObservacion.EsUnicoTabla = ""
        Me.txtObservacion.Location = New System.Drawing.Point(95, 251)
        Me.txtObservacion.MaxLength = 300
        Me.txtObservacion.Minimo = 0
        Me.txtObservacion.Modificado = False
        Me.txtObservacion.Multiline = True
        Me.txtObservacion.Name = "txtObservacion"
        Me.txtObservacion.Numerico_EsNumerico = False
        Me.txtObservacion.Numerico_NumeroDecimales = 0
        Me.txtObservacion.Numerico_SeparadorMiles = False
        Me.txtObservacion.Obligatorio = False
        Me.txtObservacion.ParametroID = 0
        Me.txtObservacion.Size = New System.Drawing.Size(260, 22)
        Me.txtObservacion.TabIndex = 4
        Me.txtObservacion.ValorMaximo = 0
        Me.txtObservacion.ValorMinimo = 0
        '
        'RdbMovimiento
        '
        Me.RdbMovimiento.AutoSize = True
        Me.RdbMovimiento.Location = New System.Drawing.Point(38, 14)
        Me.RdbMovimiento.Name = "RdbMovimiento"
        Me.RdbMovimiento.Size = New System.Drawing.Size(79, 17)
        Me.RdbMovimiento.TabIndex = 1000000011
        Me.RdbMovimiento.Text = "Movimiento"
        Me.RdbMovimiento.UseVisualStyleBackColor = True
        '
        'RdbAjuste
        '
        Me.RdbAjuste.AutoSize = True
        Me.RdbAjuste.Checked = True
        Me.RdbAjuste.Location = New System.Drawing.Point(141, 14)
        Me.RdbAjuste.Name = "RdbAjuste"
        Me.RdbAjuste.Size = New System.Drawing.Size(54, 17)
        Me.RdbAjuste.TabIndex = 1000000012
        Me.RdbAjuste.TabStop = True
        Me.RdbAjuste.Text = "Ajuste"
        Me.RdbAjuste.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.RdbMovimiento)
        Me.GroupBox1.Controls.Add(Me.RdbAjuste)
        Me.GroupBox1.Location = New System.Drawing.Point(59, 102)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(281, 37)
        Me.GroupBox1.TabIndex = 1000000013
        Me.GroupBox1.TabStop = False
        '
        'FechaDateTimePicker
        '
        Me.FechaDateTimePicker.CustomFormat = "dd/MM/yyyy   HH:mm"
        Me.FechaDateTimePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.FechaDateTimePicker.Location = New System.Drawing.Point(95, 51)
        Me.FechaDateTimePicker.Margin = New System.Windows.Forms.Padding(2)
        Me.FechaDateTimePicker.Name = "FechaDateTimePicker"
        Me.FechaDateTimePicker.Size = New System.Drawing.Size(138, 20)
        Me.FechaDateTimePicker.TabIndex = 1000000015
        '
        'cboCtasIni
        '
        Me.cboCtasIni.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboCtasIni.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboCtasIni.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCtasIni.FormattingEnabled = True
        Me.cboCtasIni.Location = New System.Drawing.Point(95, 79)
        Me.cboCtasIni.Name = "cboCtasIni"
        Me.cboCtasIni.Size = New System.Drawing.Size(220, 21)
        Me.cboCtasIni.TabIndex = 1000000016
        '
        'ctaInicial
        '
        Me.ctaInicial.AutoSize = True
        Me.ctaInicial.Location = New System.Drawing.Point(19, 82)
        Me.ctaInicial.Name = "ctaInicial"
        Me.ctaInicial.Size = New System.Drawing.Size(74, 13)
        Me.ctaInicial.TabIndex = 1000000017
        Me.ctaInicial.Text = "Cuenta Inicial:"
        '
        'lbBsMonto
        '
        Me.lbBsMonto.AutoSize = True
        Me.lbBsMonto.Location = New System.Drawing.Point(219, 178)
        Me.lbBsMonto.Name = "lbBsMonto"
        Me.lbBsMonto.Size = New System.Drawing.Size(22, 13)
        Me.lbBsMonto.TabIndex = 1000000019
        Me.lbBsMonto.Text = "Bs."
        '
        'LbDolMonto
        '
        Me.LbDolMonto.AutoSize = True
        Me.LbDolMonto.Location = New System.Drawing.Point(219, 178)
        Me.LbDolMonto.Name = "LbDolMonto"
        Me.LbDolMonto.Size = New System.Drawing.Size(27, 13)
        Me.LbDolMonto.TabIndex = 1000000020
        Me.LbDolMonto.Text = "$us."
        Me.LbDolMonto.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(10, 149)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(83, 13)
        Me.Label1.TabIndex = 1000000022
        Me.Label1.Text = "Cuenta Destino:"
        '
        'cboCtasFin
        '
        Me.cboCtasFin.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboCtasFin.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboCtasFin.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCtasFin.Enabled = False
        Me.cboCtasFin.FormattingEnabled = True
        Me.cboCtasFin.Location = New System.Drawing.Point(95, 146)
        Me.cboCtasFin.Name = "cboCtasFin"
        Me.cboCtasFin.Size = New System.Drawing.Size(220, 21)
        Me.cboCtasFin.TabIndex = 1000000021
        '
        'LbImporte
        '
        Me.LbImporte.AutoSize = True
        Me.LbImporte.Location = New System.Drawing.Point(48, 202)
        Me.LbImporte.Name = "LbImporte"
        Me.LbImporte.Size = New System.Drawing.Size(45, 13)
        Me.LbImporte.TabIndex = 1000000023
        Me.LbImporte.Text = "Importe:"
        '
        'TxtImporte
        '
        Me.TxtImporte.Location = New System.Drawing.Point(95, 199)
        Me.TxtImporte.Name = "TxtImporte"
        Me.TxtImporte.ReadOnly = True
        Me.TxtImporte.Size = New System.Drawing.Size(121, 20)
        Me.TxtImporte.TabIndex = 1000000024
        '
        'lbBoliImporte
        '
        Me.lbBoliImporte.AutoSize = True
        Me.lbBoliImporte.Location = New System.Drawing.Point(219, 206)
        Me.lbBoliImporte.Name = "lbBoliImporte"
        Me.lbBoliImporte.Size = New System.Drawing.Size(22, 13)
        Me.lbBoliImporte.TabIndex = 1000000025
        Me.lbBoliImporte.Text = "Bs."
        Me.lbBoliImporte.Visible = False
        '
        'LbDolaresImporte
        '
        Me.LbDolaresImporte.AutoSize = True
        Me.LbDolaresImporte.Location = New System.Drawing.Point(219, 204)
        Me.LbDolaresImporte.Name = "LbDolaresImporte"
        Me.LbDolaresImporte.Size = New System.Drawing.Size(27, 13)
        Me.LbDolaresImporte.TabIndex = 1000000026
        Me.LbDolaresImporte.Text = "$us."
        '
        'chbCambioDolares
        '
        Me.chbCambioDolares.AutoSize = True
        Me.chbCambioDolares.Location = New System.Drawing.Point(283, 53)
        Me.chbCambioDolares.Name = "chbCambioDolares"
        Me.chbCambioDolares.Size = New System.Drawing.Size(133, 17)
        Me.chbCambioDolares.TabIndex = 1000000028
        Me.chbCambioDolares.Text = "Por cambio de Dolares"
        Me.chbCambioDolares.UseVisualStyleBackColor = True
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.tsDetalleCompra)
        Me.TabPage1.Controls.Add(Me.dgvMovimientos_Turnos)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(423, 211)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Turnos Asociados a movimiento"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'tsDetalleCompra
        '
        Me.tsDetalleCompra.Dock = System.Windows.Forms.DockStyle.Right
        Me.tsDetalleCompra.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbDetalleCompraInsertar, Me.tsbDetalleCompraEliminar})
        Me.tsDetalleCompra.Location = New System.Drawing.Point(396, 3)
        Me.tsDetalleCompra.Name = "tsDetalleCompra"
        Me.tsDetalleCompra.Size = New System.Drawing.Size(24, 205)
        Me.tsDetalleCompra.TabIndex = 14
        Me.tsDetalleCompra.Text = "ToolStrip1"
        '
        'tsbDetalleCompraInsertar
        '
        Me.tsbDetalleCompraInsertar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbDetalleCompraInsertar.Image = Global.ControlConsumo.My.Resources.Resources.Insertar__NET
        Me.tsbDetalleCompraInsertar.Name = "tsbDetalleCompraInsertar"
        Me.tsbDetalleCompraInsertar.RightToLeftAutoMirrorImage = True
        Me.tsbDetalleCompraInsertar.Size = New System.Drawing.Size(21, 20)
        Me.tsbDetalleCompraInsertar.Text = "Insertar"
        Me.tsbDetalleCompraInsertar.ToolTipText = "Nuevo"
        '
        'tsbDetalleCompraEliminar
        '
        Me.tsbDetalleCompraEliminar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbDetalleCompraEliminar.Image = Global.ControlConsumo.My.Resources.Resources.Eliminar__NET
        Me.tsbDetalleCompraEliminar.Name = "tsbDetalleCompraEliminar"
        Me.tsbDetalleCompraEliminar.RightToLeftAutoMirrorImage = True
        Me.tsbDetalleCompraEliminar.Size = New System.Drawing.Size(21, 20)
        Me.tsbDetalleCompraEliminar.Text = "Eliminar"
        Me.tsbDetalleCompraEliminar.ToolTipText = "Eliminar"
        '
        'dgvMovimientos_Turnos
        '
        Me.dgvMovimientos_Turnos.AllowUserToAddRows = False
        Me.dgvMovimientos_Turnos.AllowUserToDeleteRows = False
        Me.dgvMovimientos_Turnos.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvMovimientos_Turnos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvMovimientos_Turnos.Location = New System.Drawing.Point(3, 3)
        Me.dgvMovimientos_Turnos.Name = "dgvMovimientos_Turnos"
        Me.dgvMovimientos_Turnos.ReadOnly = True
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Info
        Me.dgvMovimientos_Turnos.RowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvMovimientos_Turnos.RowTemplate.Height = 24
        Me.dgvMovimientos_Turnos.Size = New System.Drawing.Size(417, 205)
        Me.dgvMovimientos_Turnos.TabIndex = 13
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Location = New System.Drawing.Point(0, 279)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(431, 237)
        Me.TabControl1.TabIndex = 1000000029
        '
        'frmEntMovimientos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(431, 519)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.chbCambioDolares)
        Me.Controls.Add(Me.TxtImporte)
        Me.Controls.Add(Me.LbImporte)
        Me.Controls.Add(Me.cboCtasFin)
        Me.Controls.Add(Me.LbDolMonto)
        Me.Controls.Add(Me.FechaDateTimePicker)
        Me.Controls.Add(Me.lbBsMonto)
        Me.Controls.Add(Me.ctaInicial)
        Me.Controls.Add(Me.cboCtasIni)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.MontoCuadroDeTexto)
        Me.Controls.Add(Me.txtDescripcion)
        Me.Controls.Add(FechaLabel)
        Me.Controls.Add(Me.txtObservacion)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(MontoLabel)
        Me.Controls.Add(DescripcionLabel)
        Me.Controls.Add(ObservacionLabel)
        Me.Controls.Add(Me.LbDolaresImporte)
        Me.Controls.Add(Me.lbBoliImporte)
        Me.KeyPreview = True
        Me.Name = "frmEntMovimientos"
        Me.Controls.SetChildIndex(Me.lbBoliImporte, 0)
        Me.Controls.SetChildIndex(Me.LbDolaresImporte, 0)
        Me.Controls.SetChildIndex(ObservacionLabel, 0)
        Me.Controls.SetChildIndex(DescripcionLabel, 0)
        Me.Controls.SetChildIndex(MontoLabel, 0)
        Me.Controls.SetChildIndex(Me.Label1, 0)
        Me.Controls.SetChildIndex(Me.txtObservacion, 0)
        Me.Controls.SetChildIndex(FechaLabel, 0)
        Me.Controls.SetChildIndex(Me.txtDescripcion, 0)
        Me.Controls.SetChildIndex(Me.MontoCuadroDeTexto, 0)
        Me.Controls.SetChildIndex(Me.GroupBox1, 0)
        Me.Controls.SetChildIndex(Me.cboCtasIni, 0)
        Me.Controls.SetChildIndex(Me.ctaInicial, 0)
        Me.Controls.SetChildIndex(Me.lbBsMonto, 0)
        Me.Controls.SetChildIndex(Me.FechaDateTimePicker, 0)
        Me.Controls.SetChildIndex(Me.LbDolMonto, 0)
        Me.Controls.SetChildIndex(Me.cboCtasFin, 0)
        Me.Controls.SetChildIndex(Me.LbImporte, 0)
        Me.Controls.SetChildIndex(Me.TxtImporte, 0)
        Me.Controls.SetChildIndex(Me.chbCambioDolares, 0)
        Me.Controls.SetChildIndex(Me.TabControl1, 0)
        Me.Controls.SetChildIndex(Me.txtTodoCorrecto, 0)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.tsDetalleCompra.ResumeLayout(False)
        Me.tsDetalleCompra.PerformLayout()
        CType(Me.dgvMovimientos_Turnos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MontoCuadroDeTexto As ControlConsumo.CuadroDeTexto
    Friend WithEvents txtDescripcion As ControlConsumo.CuadroDeTexto
    Friend WithEvents txtObservacion As ControlConsumo.CuadroDeTexto
    Friend WithEvents RdbMovimiento As System.Windows.Forms.RadioButton
    Friend WithEvents RdbAjuste As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents FechaDateTimePicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents cboCtasIni As ControlConsumo.ComboSYBEMEX
    Friend WithEvents ctaInicial As System.Windows.Forms.Label
    Friend WithEvents lbBsMonto As System.Windows.Forms.Label
    Friend WithEvents LbDolMonto As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboCtasFin As ControlConsumo.ComboSYBEMEX
    Friend WithEvents LbImporte As System.Windows.Forms.Label
    Friend WithEvents TxtImporte As System.Windows.Forms.TextBox
    Friend WithEvents lbBoliImporte As System.Windows.Forms.Label
    Friend WithEvents LbDolaresImporte As System.Windows.Forms.Label
    Friend WithEvents chbCambioDolares As System.Windows.Forms.CheckBox
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents tsDetalleCompra As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbDetalleCompraInsertar As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbDetalleCompraEliminar As System.Windows.Forms.ToolStripButton
    Friend WithEvents dgvMovimientos_Turnos As System.Windows.Forms.DataGridView
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl


End Class
