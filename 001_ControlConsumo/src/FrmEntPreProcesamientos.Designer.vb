<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEntPreProcesamientos
    Inherits ControlConsumo.FrmAHeredarEnt2

    'Form sobrescribe a Dispose para limpiar la lista de componentes.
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
        Dim CostoLabel As System.Windows.Forms.Label
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEntPreProcesamientos))
        Me.lblFecha = New System.Windows.Forms.Label
        Me.lblObservacion = New System.Windows.Forms.Label
        Me.FechaDateTimePicker = New System.Windows.Forms.DateTimePicker
        Me.ObservacionCuadroDeTexto = New ControlConsumo.CuadroDeTexto
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.tsDetalleCompra = New System.Windows.Forms.ToolStrip
        Me.tsbDetalleCompraInsertar = New System.Windows.Forms.ToolStripButton
        Me.tsbDetalleCompraEliminar = New System.Windows.Forms.ToolStripButton
        Me.dgvDe = New System.Windows.Forms.DataGridView
        Me.TabControl2 = New System.Windows.Forms.TabControl
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton
        Me.dgvPara = New System.Windows.Forms.DataGridView
        Me.butPrint = New System.Windows.Forms.Button
        Me.txtCostoTotal = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.cboAlmacen = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        CostoLabel = New System.Windows.Forms.Label
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.tsDetalleCompra.SuspendLayout()
        CType(Me.dgvDe, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl2.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.dgvPara, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'CostoLabel
        '
        CostoLabel.AutoSize = True
        CostoLabel.Location = New System.Drawing.Point(56, 77)
        CostoLabel.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        CostoLabel.Name = "Label12"
        CostoLabel.Size = New System.Drawing.Size(51, 13)
        CostoLabel.TabIndex = 1000000103
        CostoLabel.Text = "Almacen:"
        '
        'lblFecha
        '
        Me.lblFecha.AutoSize = True
        Me.lblFecha.Location = New System.Drawing.Point(69, 49)
        Me.lblFecha.Name = "lblFecha"
        Me.lblFecha.Size = New System.Drawing.Size(40, 13)
        Me.lblFecha.TabIndex = 1000000002
        Me.lblFecha.Text = "Fecha:"
        '
        'lblObservacion
        '
        Me.lblObservacion.AutoSize = True
        Me.lblObservacion.Location = New System.Drawing.Point(39, 104)
        Me.lblObservacion.Name = "lblObservacion"
        Me.lblObservacion.Size = New System.Drawing.Size(70, 13)
        Me.lblObservacion.TabIndex = 1000000002
        Me.lblObservacion.Text = "Observacion:"
        '
        'FechaDateTimePicker
        '
        Me.FechaDateTimePicker.CustomFormat = "dd/MM/yyyy   HH:mm"
        Me.FechaDateTimePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.FechaDateTimePicker.Location = New System.Drawing.Point(114, 46)
        Me.FechaDateTimePicker.Margin = New System.Windows.Forms.Padding(2)
        Me.FechaDateTimePicker.Name = "FechaDateTimePicker"
        Me.FechaDateTimePicker.Size = New System.Drawing.Size(152, 20)
        Me.FechaDateTimePicker.TabIndex = 1000000015
        '
        'ObservacionCuadroDeTexto
        '
        Me.ObservacionCuadroDeTexto.EsUnicoCampo = ""
        Me.ObservacionCuadroDeTexto.EsUnicoCampoID = ""
        Me.ObservacionCuadroDeTexto.EsUnicoID = 0
        Me.ObservacionCuadroDeTexto.EsUnicoTabla = ""
        Me.ObservacionCuadroDeTexto.Location = New System.Drawing.Point(114, 101)
        Me.ObservacionCuadroDeTexto.MaxLength = 50
        Me.ObservacionCuadroDeTexto.Minimo = 0
        Me.ObservacionCuadroDeTexto.Modificado = False
        Me.ObservacionCuadroDeTexto.Multiline = True
        Me.ObservacionCuadroDeTexto.Name = "ObservacionCuadroDeTexto"
        Me.ObservacionCuadroDeTexto.Numerico_EsNumerico = False
        Me.ObservacionCuadroDeTexto.Numerico_NumeroDecimales = 0
        Me.ObservacionCuadroDeTexto.Numerico_SeparadorMiles = False
        Me.ObservacionCuadroDeTexto.Obligatorio = False
        Me.ObservacionCuadroDeTexto.ParametroID = 0
        Me.ObservacionCuadroDeTexto.Size = New System.Drawing.Size(708, 54)
        Me.ObservacionCuadroDeTexto.TabIndex = 2
        Me.ObservacionCuadroDeTexto.ValorMaximo = 0
        Me.ObservacionCuadroDeTexto.ValorMinimo = 0
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Location = New System.Drawing.Point(12, 159)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(528, 317)
        Me.TabControl1.TabIndex = 1000000026
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.tsDetalleCompra)
        Me.TabPage1.Controls.Add(Me.dgvDe)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(520, 291)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "De"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'tsDetalleCompra
        '
        Me.tsDetalleCompra.Dock = System.Windows.Forms.DockStyle.Right
        Me.tsDetalleCompra.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbDetalleCompraInsertar, Me.tsbDetalleCompraEliminar})
        Me.tsDetalleCompra.Location = New System.Drawing.Point(493, 3)
        Me.tsDetalleCompra.Name = "tsDetalleCompra"
        Me.tsDetalleCompra.Size = New System.Drawing.Size(24, 285)
        Me.tsDetalleCompra.TabIndex = 14
        Me.tsDetalleCompra.Text = "ToolStrip1"
        '
        'tsbDetalleCompraInsertar
        '
        Me.tsbDetalleCompraInsertar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbDetalleCompraInsertar.Image = My.Resources.Resources.Insertar__NET
        Me.tsbDetalleCompraInsertar.Name = "tsbDetalleCompraInsertar"
        Me.tsbDetalleCompraInsertar.RightToLeftAutoMirrorImage = True
        Me.tsbDetalleCompraInsertar.Size = New System.Drawing.Size(21, 20)
        Me.tsbDetalleCompraInsertar.Text = "Insertar"
        Me.tsbDetalleCompraInsertar.ToolTipText = "Nuevo"
        '
        'tsbDetalleCompraEliminar
        '
        Me.tsbDetalleCompraEliminar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbDetalleCompraEliminar.Image = My.Resources.Resources.Eliminar__NET
        Me.tsbDetalleCompraEliminar.Name = "tsbDetalleCompraEliminar"
        Me.tsbDetalleCompraEliminar.RightToLeftAutoMirrorImage = True
        Me.tsbDetalleCompraEliminar.Size = New System.Drawing.Size(21, 20)
        Me.tsbDetalleCompraEliminar.Text = "Eliminar"
        Me.tsbDetalleCompraEliminar.ToolTipText = "Eliminar"
        '
        'dgvDe
        '
        Me.dgvDe.AllowUserToAddRows = False
        Me.dgvDe.AllowUserToDeleteRows = False
        Me.dgvDe.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvDe.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvDe.Location = New System.Drawing.Point(3, 3)
        Me.dgvDe.Name = "dgvDe"
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Info
        Me.dgvDe.RowsDefaultCellStyle = DataGridViewCellStyle5
        Me.dgvDe.RowTemplate.Height = 24
        Me.dgvDe.Size = New System.Drawing.Size(514, 285)
        Me.dgvDe.TabIndex = 13
        '
        'TabControl2
        '
        Me.TabControl2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl2.Controls.Add(Me.TabPage2)
        Me.TabControl2.Location = New System.Drawing.Point(546, 160)
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.SelectedIndex = 0
        Me.TabControl2.Size = New System.Drawing.Size(526, 317)
        Me.TabControl2.TabIndex = 1000000027
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.ToolStrip1)
        Me.TabPage2.Controls.Add(Me.dgvPara)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(518, 291)
        Me.TabPage2.TabIndex = 0
        Me.TabPage2.Text = "Para"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Right
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton1, Me.ToolStripButton4})
        Me.ToolStrip1.Location = New System.Drawing.Point(491, 3)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(24, 285)
        Me.ToolStrip1.TabIndex = 14
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton1.Image = My.Resources.Resources.Insertar__NET
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.RightToLeftAutoMirrorImage = True
        Me.ToolStripButton1.Size = New System.Drawing.Size(21, 20)
        Me.ToolStripButton1.Text = "Insertar"
        Me.ToolStripButton1.ToolTipText = "Nuevo"
        '
        'ToolStripButton4
        '
        Me.ToolStripButton4.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton4.Image = My.Resources.Resources.Eliminar__NET
        Me.ToolStripButton4.Name = "ToolStripButton4"
        Me.ToolStripButton4.RightToLeftAutoMirrorImage = True
        Me.ToolStripButton4.Size = New System.Drawing.Size(21, 20)
        Me.ToolStripButton4.Text = "Eliminar"
        Me.ToolStripButton4.ToolTipText = "Eliminar"
        '
        'dgvPara
        '
        Me.dgvPara.AllowUserToAddRows = False
        Me.dgvPara.AllowUserToDeleteRows = False
        Me.dgvPara.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvPara.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvPara.Location = New System.Drawing.Point(3, 3)
        Me.dgvPara.Name = "dgvPara"
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Info
        Me.dgvPara.RowsDefaultCellStyle = DataGridViewCellStyle6
        Me.dgvPara.RowTemplate.Height = 24
        Me.dgvPara.Size = New System.Drawing.Size(512, 285)
        Me.dgvPara.TabIndex = 13
        '
        'butPrint
        '
        Me.butPrint.BackColor = System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(229, Byte), Integer))
        Me.butPrint.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.butPrint.Image = CType(resources.GetObject("butPrint.Image"), System.Drawing.Image)
        Me.butPrint.Location = New System.Drawing.Point(328, 46)
        Me.butPrint.Name = "butPrint"
        Me.butPrint.Size = New System.Drawing.Size(34, 37)
        Me.butPrint.TabIndex = 1000000030
        Me.butPrint.UseVisualStyleBackColor = False
        '
        'txtCostoTotal
        '
        Me.txtCostoTotal.Location = New System.Drawing.Point(286, 475)
        Me.txtCostoTotal.Name = "txtCostoTotal"
        Me.txtCostoTotal.ReadOnly = True
        Me.txtCostoTotal.Size = New System.Drawing.Size(100, 20)
        Me.txtCostoTotal.TabIndex = 1000000031
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(218, 478)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(61, 13)
        Me.Label1.TabIndex = 1000000032
        Me.Label1.Text = "Costo Total"
        '
        'cboAlmacen
        '
        Me.cboAlmacen.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAlmacen.FormattingEnabled = True
        Me.cboAlmacen.Location = New System.Drawing.Point(114, 74)
        Me.cboAlmacen.Name = "cboAlmacen"
        Me.cboAlmacen.Size = New System.Drawing.Size(152, 21)
        Me.cboAlmacen.TabIndex = 1000000102
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(550, 482)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(256, 13)
        Me.Label2.TabIndex = 1000000104
        Me.Label2.Text = "*Guardará el costo promedio ponderado en el kardex"
        '
        'frmEntPreProcesamientos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(1079, 500)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(CostoLabel)
        Me.Controls.Add(Me.cboAlmacen)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtCostoTotal)
        Me.Controls.Add(Me.butPrint)
        Me.Controls.Add(Me.TabControl2)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.ObservacionCuadroDeTexto)
        Me.Controls.Add(Me.FechaDateTimePicker)
        Me.Controls.Add(Me.lblObservacion)
        Me.Controls.Add(Me.lblFecha)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frmEntPreProcesamientos"
        Me.Controls.SetChildIndex(Me.lblFecha, 0)
        Me.Controls.SetChildIndex(Me.txtTodoCorrecto, 0)
        Me.Controls.SetChildIndex(Me.lblObservacion, 0)
        Me.Controls.SetChildIndex(Me.FechaDateTimePicker, 0)
        Me.Controls.SetChildIndex(Me.ObservacionCuadroDeTexto, 0)
        Me.Controls.SetChildIndex(Me.TabControl1, 0)
        Me.Controls.SetChildIndex(Me.TabControl2, 0)
        Me.Controls.SetChildIndex(Me.butPrint, 0)
        Me.Controls.SetChildIndex(Me.txtCostoTotal, 0)
        Me.Controls.SetChildIndex(Me.Label1, 0)
        Me.Controls.SetChildIndex(Me.cboAlmacen, 0)
        Me.Controls.SetChildIndex(CostoLabel, 0)
        Me.Controls.SetChildIndex(Me.Label2, 0)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.tsDetalleCompra.ResumeLayout(False)
        Me.tsDetalleCompra.PerformLayout()
        CType(Me.dgvDe, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl2.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.dgvPara, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblFecha As System.Windows.Forms.Label
    Friend WithEvents lblObservacion As System.Windows.Forms.Label
    Friend WithEvents FechaDateTimePicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents ObservacionCuadroDeTexto As ControlConsumo.CuadroDeTexto
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents tsDetalleCompra As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbDetalleCompraInsertar As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbDetalleCompraEliminar As System.Windows.Forms.ToolStripButton
    Friend WithEvents dgvDe As System.Windows.Forms.DataGridView
    Friend WithEvents TabControl2 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton4 As System.Windows.Forms.ToolStripButton
    Friend WithEvents dgvPara As System.Windows.Forms.DataGridView
    Friend WithEvents butPrint As System.Windows.Forms.Button
    Friend WithEvents txtCostoTotal As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboAlmacen As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
