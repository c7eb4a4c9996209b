<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEntClientes_NT
    Inherits ControlConsumo.FrmAHeredarEnt2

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEntClientes_NT))
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip
        Me.tsInsertarDetallePaquetes = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton
        Me.tsModificarDetallePaquetes = New System.Windows.Forms.ToolStripButton
        Me.dgvDetallePaquetes = New System.Windows.Forms.DataGridView
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.ToolStrip3 = New System.Windows.Forms.ToolStrip
        Me.tsInsertarDetalleControl = New System.Windows.Forms.ToolStripButton
        Me.tsModificarDetalleControl = New System.Windows.Forms.ToolStripButton
        Me.tsEliminarDetalleControl = New System.Windows.Forms.ToolStripButton
        Me.dgvControl = New System.Windows.Forms.DataGridView
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.tsInsertarDetallePagos = New System.Windows.Forms.ToolStripButton
        Me.tsModificarDetallePagos = New System.Windows.Forms.ToolStripButton
        Me.tsEliminarDetallePagos = New System.Windows.Forms.ToolStripButton
        Me.dgvDetallePagos = New System.Windows.Forms.DataGridView
        Me.btnSuperFormulario = New System.Windows.Forms.Button
        Me.HabilitadoCheckbox = New System.Windows.Forms.CheckBox
        Me.Label57 = New System.Windows.Forms.Label
        Me.btnNutricion = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.DireccionCuadroDeTexto = New ControlConsumo.CuadroDeTexto
        Me.LatyCuadroDeTexto = New ControlConsumo.CuadroDeTexto
        Me.LonxCuadroDeTexto = New ControlConsumo.CuadroDeTexto
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.ObservacionCuadroDeTexto = New ControlConsumo.CuadroDeTexto
        Me.Label10 = New System.Windows.Forms.Label
        Me.CelCuadroDeTexto = New ControlConsumo.CuadroDeTexto
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.ConsultaDateTimePicker = New System.Windows.Forms.DateTimePicker
        Me.cboZonaID = New ControlConsumo.ComboSYBEMEX
        Me.Label7 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.ApellidosCuadroDeTexto = New ControlConsumo.ComboSYBEMEX
        Me.BtnBuscar = New System.Windows.Forms.Button
        Me.NombreCuadroDeTexto = New ControlConsumo.ComboSYBEMEX
        Me.cboPaquete = New ControlConsumo.ComboSYBEMEX
        Me.Label11 = New System.Windows.Forms.Label
        Me.NroOredenCuadroDeTexto = New ControlConsumo.CuadroDeTexto
        Me.EspecificacionCuadroDeTexto = New ControlConsumo.CuadroDeTexto
        Me.Label12 = New System.Windows.Forms.Label
        Me.RecordatorioDateTimePicker = New System.Windows.Forms.DateTimePicker
        Me.cambiochb = New System.Windows.Forms.CheckBox
        Me.CampoNombreCuadroDeTexto = New ControlConsumo.CuadroDeTexto
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Button2 = New System.Windows.Forms.Button
        Me.TabControl1.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        CType(Me.dgvDetallePaquetes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        Me.ToolStrip3.SuspendLayout()
        CType(Me.dgvControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.dgvDetallePagos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtTodoCorrecto
        '
        Me.txtTodoCorrecto.BackColor = System.Drawing.Color.White
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Location = New System.Drawing.Point(12, 422)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1003, 220)
        Me.TabControl1.TabIndex = 17
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.ToolStrip2)
        Me.TabPage3.Controls.Add(Me.dgvDetallePaquetes)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(995, 194)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Dietas"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'ToolStrip2
        '
        Me.ToolStrip2.Dock = System.Windows.Forms.DockStyle.Right
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsInsertarDetallePaquetes, Me.ToolStripButton1, Me.tsModificarDetallePaquetes})
        Me.ToolStrip2.Location = New System.Drawing.Point(971, 0)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(24, 194)
        Me.ToolStrip2.TabIndex = 15
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'tsInsertarDetallePaquetes
        '
        Me.tsInsertarDetallePaquetes.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsInsertarDetallePaquetes.Image = My.Resources.Resources.Insertar__NET
        Me.tsInsertarDetallePaquetes.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsInsertarDetallePaquetes.Name = "tsInsertarDetallePaquetes"
        Me.tsInsertarDetallePaquetes.Size = New System.Drawing.Size(21, 20)
        Me.tsInsertarDetallePaquetes.Text = "Insertar"
        Me.tsInsertarDetallePaquetes.Visible = False
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton1.Image = CType(resources.GetObject("ToolStripButton1.Image"), System.Drawing.Image)
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(21, 20)
        Me.ToolStripButton1.Text = "Cambiar días"
        '
        'tsModificarDetallePaquetes
        '
        Me.tsModificarDetallePaquetes.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsModificarDetallePaquetes.Image = My.Resources.Resources.Modificar__NET
        Me.tsModificarDetallePaquetes.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsModificarDetallePaquetes.Name = "tsModificarDetallePaquetes"
        Me.tsModificarDetallePaquetes.Size = New System.Drawing.Size(21, 20)
        Me.tsModificarDetallePaquetes.Text = "Modificar"
        '
        'dgvDetallePaquetes
        '
        Me.dgvDetallePaquetes.AllowUserToAddRows = False
        Me.dgvDetallePaquetes.AllowUserToDeleteRows = False
        Me.dgvDetallePaquetes.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvDetallePaquetes.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvDetallePaquetes.Location = New System.Drawing.Point(0, 0)
        Me.dgvDetallePaquetes.Name = "dgvDetallePaquetes"
        Me.dgvDetallePaquetes.ReadOnly = True
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Info
        Me.dgvDetallePaquetes.RowsDefaultCellStyle = DataGridViewCellStyle7
        Me.dgvDetallePaquetes.RowTemplate.Height = 24
        Me.dgvDetallePaquetes.Size = New System.Drawing.Size(964, 198)
        Me.dgvDetallePaquetes.TabIndex = 14
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.ToolStrip3)
        Me.TabPage2.Controls.Add(Me.dgvControl)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(995, 194)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Control"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'ToolStrip3
        '
        Me.ToolStrip3.Dock = System.Windows.Forms.DockStyle.Right
        Me.ToolStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsInsertarDetalleControl, Me.tsModificarDetalleControl, Me.tsEliminarDetalleControl})
        Me.ToolStrip3.Location = New System.Drawing.Point(971, 0)
        Me.ToolStrip3.Name = "ToolStrip3"
        Me.ToolStrip3.Size = New System.Drawing.Size(24, 194)
        Me.ToolStrip3.TabIndex = 16
        Me.ToolStrip3.Text = "ToolStrip3"
        '
        'tsInsertarDetalleControl
        '
        Me.tsInsertarDetalleControl.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsInsertarDetalleControl.Image = My.Resources.Resources.Insertar__NET
        Me.tsInsertarDetalleControl.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsInsertarDetalleControl.Name = "tsInsertarDetalleControl"
        Me.tsInsertarDetalleControl.Size = New System.Drawing.Size(21, 20)
        Me.tsInsertarDetalleControl.Text = "Insertar"
        '
        'tsModificarDetalleControl
        '
        Me.tsModificarDetalleControl.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsModificarDetalleControl.Image = CType(resources.GetObject("tsModificarDetalleControl.Image"), System.Drawing.Image)
        Me.tsModificarDetalleControl.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsModificarDetalleControl.Name = "tsModificarDetalleControl"
        Me.tsModificarDetalleControl.Size = New System.Drawing.Size(21, 20)
        Me.tsModificarDetalleControl.Text = "Modificar"
        '
        'tsEliminarDetalleControl
        '
        Me.tsEliminarDetalleControl.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsEliminarDetalleControl.Image = My.Resources.Resources.Eliminar__NET
        Me.tsEliminarDetalleControl.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsEliminarDetalleControl.Name = "tsEliminarDetalleControl"
        Me.tsEliminarDetalleControl.Size = New System.Drawing.Size(21, 20)
        Me.tsEliminarDetalleControl.Text = "Eliminar"
        '
        'dgvControl
        '
        Me.dgvControl.AllowUserToAddRows = False
        Me.dgvControl.AllowUserToDeleteRows = False
        Me.dgvControl.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvControl.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvControl.Location = New System.Drawing.Point(4, 0)
        Me.dgvControl.Name = "dgvControl"
        Me.dgvControl.ReadOnly = True
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Info
        Me.dgvControl.RowsDefaultCellStyle = DataGridViewCellStyle8
        Me.dgvControl.RowTemplate.Height = 24
        Me.dgvControl.Size = New System.Drawing.Size(964, 188)
        Me.dgvControl.TabIndex = 15
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.ToolStrip1)
        Me.TabPage1.Controls.Add(Me.dgvDetallePagos)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(995, 194)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Pagos"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Right
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsInsertarDetallePagos, Me.tsModificarDetallePagos, Me.tsEliminarDetallePagos})
        Me.ToolStrip1.Location = New System.Drawing.Point(968, 3)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(24, 188)
        Me.ToolStrip1.TabIndex = 14
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'tsInsertarDetallePagos
        '
        Me.tsInsertarDetallePagos.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsInsertarDetallePagos.Image = My.Resources.Resources.Insertar__NET
        Me.tsInsertarDetallePagos.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsInsertarDetallePagos.Name = "tsInsertarDetallePagos"
        Me.tsInsertarDetallePagos.Size = New System.Drawing.Size(21, 20)
        Me.tsInsertarDetallePagos.Text = "Insertar"
        '
        'tsModificarDetallePagos
        '
        Me.tsModificarDetallePagos.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsModificarDetallePagos.Image = My.Resources.Resources.Modificar__NET
        Me.tsModificarDetallePagos.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsModificarDetallePagos.Name = "tsModificarDetallePagos"
        Me.tsModificarDetallePagos.Size = New System.Drawing.Size(21, 20)
        Me.tsModificarDetallePagos.Text = "Modificar"
        Me.tsModificarDetallePagos.Visible = False
        '
        'tsEliminarDetallePagos
        '
        Me.tsEliminarDetallePagos.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsEliminarDetallePagos.Image = My.Resources.Resources.Eliminar__NET
        Me.tsEliminarDetallePagos.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsEliminarDetallePagos.Name = "tsEliminarDetallePagos"
        Me.tsEliminarDetallePagos.Size = New System.Drawing.Size(21, 20)
        Me.tsEliminarDetallePagos.Text = "Eliminar"
        Me.tsEliminarDetallePagos.Visible = False
        '
        'dgvDetallePagos
        '
        Me.dgvDetallePagos.AllowUserToAddRows = False
        Me.dgvDetallePagos.AllowUserToDeleteRows = False
        Me.dgvDetallePagos.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvDetallePagos.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvDetallePagos.Location = New System.Drawing.Point(3, 3)
        Me.dgvDetallePagos.Name = "dgvDetallePagos"
        Me.dgvDetallePagos.ReadOnly = True
        DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.Info
        Me.dgvDetallePagos.RowsDefaultCellStyle = DataGridViewCellStyle9
        Me.dgvDetallePagos.RowTemplate.Height = 24
        Me.dgvDetallePagos.Size = New System.Drawing.Size(867, 218)
        Me.dgvDetallePagos.TabIndex = 13
        '
        'btnSuperFormulario
        '
        Me.btnSuperFormulario.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSuperFormulario.Location = New System.Drawing.Point(825, 346)
        Me.btnSuperFormulario.Name = "btnSuperFormulario"
        Me.btnSuperFormulario.Size = New System.Drawing.Size(126, 35)
        Me.btnSuperFormulario.TabIndex = 16
        Me.btnSuperFormulario.Text = "&Formulario Cliente"
        Me.btnSuperFormulario.UseVisualStyleBackColor = True
        '
        'HabilitadoCheckbox
        '
        Me.HabilitadoCheckbox.AutoSize = True
        Me.HabilitadoCheckbox.Checked = True
        Me.HabilitadoCheckbox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.HabilitadoCheckbox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HabilitadoCheckbox.Location = New System.Drawing.Point(658, 18)
        Me.HabilitadoCheckbox.Name = "HabilitadoCheckbox"
        Me.HabilitadoCheckbox.Size = New System.Drawing.Size(15, 14)
        Me.HabilitadoCheckbox.TabIndex = 7
        Me.HabilitadoCheckbox.UseVisualStyleBackColor = True
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label57.Location = New System.Drawing.Point(568, 16)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(70, 16)
        Me.Label57.TabIndex = 1000000045
        Me.Label57.Text = "Habilitado"
        '
        'btnNutricion
        '
        Me.btnNutricion.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNutricion.Location = New System.Drawing.Point(825, 305)
        Me.btnNutricion.Name = "btnNutricion"
        Me.btnNutricion.Size = New System.Drawing.Size(126, 35)
        Me.btnNutricion.TabIndex = 15
        Me.btnNutricion.Text = "&Eval. Nutricional"
        Me.btnNutricion.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(597, 44)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(41, 16)
        Me.Label3.TabIndex = 1000000050
        Me.Label3.Text = "Plan :"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(31, 213)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(74, 16)
        Me.Label5.TabIndex = 1000000051
        Me.Label5.Text = "Direccion : "
        '
        'DireccionCuadroDeTexto
        '
        Me.DireccionCuadroDeTexto.EsUnicoCampo = ""
        Me.DireccionCuadroDeTexto.EsUnicoCampoID = ""
        Me.DireccionCuadroDeTexto.EsUnicoID = 0
        Me.DireccionCuadroDeTexto.EsUnicoTabla = ""
        Me.DireccionCuadroDeTexto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DireccionCuadroDeTexto.Location = New System.Drawing.Point(111, 213)
        Me.DireccionCuadroDeTexto.MaxLength = 500
        Me.DireccionCuadroDeTexto.Minimo = 0
        Me.DireccionCuadroDeTexto.Modificado = False
        Me.DireccionCuadroDeTexto.Multiline = True
        Me.DireccionCuadroDeTexto.Name = "DireccionCuadroDeTexto"
        Me.DireccionCuadroDeTexto.Numerico_EsNumerico = False
        Me.DireccionCuadroDeTexto.Numerico_NumeroDecimales = 0
        Me.DireccionCuadroDeTexto.Numerico_SeparadorMiles = False
        Me.DireccionCuadroDeTexto.Obligatorio = False
        Me.DireccionCuadroDeTexto.ParametroID = 0
        Me.DireccionCuadroDeTexto.Size = New System.Drawing.Size(587, 43)
        Me.DireccionCuadroDeTexto.TabIndex = 9
        Me.DireccionCuadroDeTexto.ValorMaximo = 0
        Me.DireccionCuadroDeTexto.ValorMinimo = 0
        '
        'LatyCuadroDeTexto
        '
        Me.LatyCuadroDeTexto.EsUnicoCampo = ""
        Me.LatyCuadroDeTexto.EsUnicoCampoID = ""
        Me.LatyCuadroDeTexto.EsUnicoID = 0
        Me.LatyCuadroDeTexto.EsUnicoTabla = ""
        Me.LatyCuadroDeTexto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LatyCuadroDeTexto.Location = New System.Drawing.Point(563, 71)
        Me.LatyCuadroDeTexto.Minimo = 0
        Me.LatyCuadroDeTexto.Modificado = False
        Me.LatyCuadroDeTexto.Name = "LatyCuadroDeTexto"
        Me.LatyCuadroDeTexto.Numerico_EsNumerico = True
        Me.LatyCuadroDeTexto.Numerico_NumeroDecimales = 0
        Me.LatyCuadroDeTexto.Numerico_SeparadorMiles = False
        Me.LatyCuadroDeTexto.Obligatorio = False
        Me.LatyCuadroDeTexto.ParametroID = 0
        Me.LatyCuadroDeTexto.Size = New System.Drawing.Size(100, 22)
        Me.LatyCuadroDeTexto.TabIndex = 8
        Me.LatyCuadroDeTexto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.LatyCuadroDeTexto.ValorMaximo = 0
        Me.LatyCuadroDeTexto.ValorMinimo = 0
        Me.LatyCuadroDeTexto.Visible = False
        '
        'LonxCuadroDeTexto
        '
        Me.LonxCuadroDeTexto.EsUnicoCampo = ""
        Me.LonxCuadroDeTexto.EsUnicoCampoID = ""
        Me.LonxCuadroDeTexto.EsUnicoID = 0
        Me.LonxCuadroDeTexto.EsUnicoTabla = ""
        Me.LonxCuadroDeTexto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LonxCuadroDeTexto.Location = New System.Drawing.Point(757, 68)
        Me.LonxCuadroDeTexto.Minimo = 0
        Me.LonxCuadroDeTexto.Modificado = False
        Me.LonxCuadroDeTexto.Name = "LonxCuadroDeTexto"
        Me.LonxCuadroDeTexto.Numerico_EsNumerico = True
        Me.LonxCuadroDeTexto.Numerico_NumeroDecimales = 0
        Me.LonxCuadroDeTexto.Numerico_SeparadorMiles = False
        Me.LonxCuadroDeTexto.Obligatorio = False
        Me.LonxCuadroDeTexto.ParametroID = 0
        Me.LonxCuadroDeTexto.Size = New System.Drawing.Size(100, 22)
        Me.LonxCuadroDeTexto.TabIndex = 9
        Me.LonxCuadroDeTexto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.LonxCuadroDeTexto.ValorMaximo = 0
        Me.LonxCuadroDeTexto.ValorMinimo = 0
        Me.LonxCuadroDeTexto.Visible = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(478, 74)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(65, 16)
        Me.Label8.TabIndex = 1000000057
        Me.Label8.Text = "Laty_num"
        Me.Label8.Visible = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(669, 71)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(68, 16)
        Me.Label9.TabIndex = 1000000058
        Me.Label9.Text = "Lonx_num"
        Me.Label9.Visible = False
        '
        'ObservacionCuadroDeTexto
        '
        Me.ObservacionCuadroDeTexto.EsUnicoCampo = ""
        Me.ObservacionCuadroDeTexto.EsUnicoCampoID = ""
        Me.ObservacionCuadroDeTexto.EsUnicoID = 0
        Me.ObservacionCuadroDeTexto.EsUnicoTabla = ""
        Me.ObservacionCuadroDeTexto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ObservacionCuadroDeTexto.Location = New System.Drawing.Point(111, 327)
        Me.ObservacionCuadroDeTexto.MaxLength = 250123
        Me.ObservacionCuadroDeTexto.Minimo = 0
        Me.ObservacionCuadroDeTexto.Modificado = False
        Me.ObservacionCuadroDeTexto.Multiline = True
        Me.ObservacionCuadroDeTexto.Name = "ObservacionCuadroDeTexto"
        Me.ObservacionCuadroDeTexto.Numerico_EsNumerico = False
        Me.ObservacionCuadroDeTexto.Numerico_NumeroDecimales = 0
        Me.ObservacionCuadroDeTexto.Numerico_SeparadorMiles = False
        Me.ObservacionCuadroDeTexto.Obligatorio = False
        Me.ObservacionCuadroDeTexto.ParametroID = 0
        Me.ObservacionCuadroDeTexto.Size = New System.Drawing.Size(587, 41)
        Me.ObservacionCuadroDeTexto.TabIndex = 12
        Me.ObservacionCuadroDeTexto.ValorMaximo = 0
        Me.ObservacionCuadroDeTexto.ValorMinimo = 0
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(11, 329)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(94, 16)
        Me.Label10.TabIndex = 1000000060
        Me.Label10.Text = "Observacion : "
        '
        'CelCuadroDeTexto
        '
        Me.CelCuadroDeTexto.EsUnicoCampo = ""
        Me.CelCuadroDeTexto.EsUnicoCampoID = ""
        Me.CelCuadroDeTexto.EsUnicoID = 0
        Me.CelCuadroDeTexto.EsUnicoTabla = ""
        Me.CelCuadroDeTexto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CelCuadroDeTexto.Location = New System.Drawing.Point(85, 97)
        Me.CelCuadroDeTexto.MaxLength = 50
        Me.CelCuadroDeTexto.Minimo = 0
        Me.CelCuadroDeTexto.Modificado = False
        Me.CelCuadroDeTexto.Name = "CelCuadroDeTexto"
        Me.CelCuadroDeTexto.Numerico_EsNumerico = False
        Me.CelCuadroDeTexto.Numerico_NumeroDecimales = 0
        Me.CelCuadroDeTexto.Numerico_SeparadorMiles = False
        Me.CelCuadroDeTexto.Obligatorio = False
        Me.CelCuadroDeTexto.ParametroID = 0
        Me.CelCuadroDeTexto.Size = New System.Drawing.Size(221, 22)
        Me.CelCuadroDeTexto.TabIndex = 6
        Me.CelCuadroDeTexto.Text = "0"
        Me.CelCuadroDeTexto.ValorMaximo = 0
        Me.CelCuadroDeTexto.ValorMinimo = 0
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(45, 100)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(34, 16)
        Me.Label4.TabIndex = 1000000042
        Me.Label4.Text = "Cel :"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(16, 45)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(63, 16)
        Me.Label1.TabIndex = 1000000034
        Me.Label1.Text = "Nombre :"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(8, 72)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(71, 16)
        Me.Label2.TabIndex = 1000000036
        Me.Label2.Text = "Apellidos :"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(27, 22)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(52, 16)
        Me.Label6.TabIndex = 1000000038
        Me.Label6.Text = "Fecha :"
        '
        'ConsultaDateTimePicker
        '
        Me.ConsultaDateTimePicker.CustomFormat = "dd/MM/yyyy HH:mm"
        Me.ConsultaDateTimePicker.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ConsultaDateTimePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.ConsultaDateTimePicker.Location = New System.Drawing.Point(85, 17)
        Me.ConsultaDateTimePicker.Name = "ConsultaDateTimePicker"
        Me.ConsultaDateTimePicker.Size = New System.Drawing.Size(138, 22)
        Me.ConsultaDateTimePicker.TabIndex = 1
        '
        'cboZonaID
        '
        Me.cboZonaID.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboZonaID.FormattingEnabled = True
        Me.cboZonaID.Location = New System.Drawing.Point(111, 262)
        Me.cboZonaID.Name = "cboZonaID"
        Me.cboZonaID.Size = New System.Drawing.Size(323, 24)
        Me.cboZonaID.TabIndex = 10
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(57, 266)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(48, 16)
        Me.Label7.TabIndex = 1000000054
        Me.Label7.Text = "Zona : "
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Button1)
        Me.GroupBox1.Controls.Add(Me.ApellidosCuadroDeTexto)
        Me.GroupBox1.Controls.Add(Me.BtnBuscar)
        Me.GroupBox1.Controls.Add(Me.NombreCuadroDeTexto)
        Me.GroupBox1.Controls.Add(Me.cboPaquete)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.NroOredenCuadroDeTexto)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.LonxCuadroDeTexto)
        Me.GroupBox1.Controls.Add(Me.LatyCuadroDeTexto)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.ConsultaDateTimePicker)
        Me.GroupBox1.Controls.Add(Me.HabilitadoCheckbox)
        Me.GroupBox1.Controls.Add(Me.Label57)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.CelCuadroDeTexto)
        Me.GroupBox1.Location = New System.Drawing.Point(28, 77)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(885, 127)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'Button1
        '
        Me.Button1.Image = CType(resources.GetObject("Button1.Image"), System.Drawing.Image)
        Me.Button1.Location = New System.Drawing.Point(414, 69)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(26, 23)
        Me.Button1.TabIndex = 5
        Me.Button1.UseVisualStyleBackColor = True
        '
        'ApellidosCuadroDeTexto
        '
        Me.ApellidosCuadroDeTexto.FormattingEnabled = True
        Me.ApellidosCuadroDeTexto.Location = New System.Drawing.Point(86, 71)
        Me.ApellidosCuadroDeTexto.Name = "ApellidosCuadroDeTexto"
        Me.ApellidosCuadroDeTexto.Size = New System.Drawing.Size(322, 21)
        Me.ApellidosCuadroDeTexto.TabIndex = 4
        '
        'BtnBuscar
        '
        Me.BtnBuscar.Image = CType(resources.GetObject("BtnBuscar.Image"), System.Drawing.Image)
        Me.BtnBuscar.Location = New System.Drawing.Point(414, 46)
        Me.BtnBuscar.Name = "BtnBuscar"
        Me.BtnBuscar.Size = New System.Drawing.Size(26, 23)
        Me.BtnBuscar.TabIndex = 3
        Me.BtnBuscar.UseVisualStyleBackColor = True
        '
        'NombreCuadroDeTexto
        '
        Me.NombreCuadroDeTexto.FormattingEnabled = True
        Me.NombreCuadroDeTexto.Location = New System.Drawing.Point(86, 46)
        Me.NombreCuadroDeTexto.Name = "NombreCuadroDeTexto"
        Me.NombreCuadroDeTexto.Size = New System.Drawing.Size(322, 21)
        Me.NombreCuadroDeTexto.TabIndex = 2
        '
        'cboPaquete
        '
        Me.cboPaquete.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cboPaquete.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboPaquete.FormattingEnabled = True
        Me.cboPaquete.Location = New System.Drawing.Point(658, 41)
        Me.cboPaquete.Name = "cboPaquete"
        Me.cboPaquete.Size = New System.Drawing.Size(187, 24)
        Me.cboPaquete.TabIndex = 7
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(562, 100)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(76, 16)
        Me.Label11.TabIndex = 1000000060
        Me.Label11.Text = "Nro Orden :"
        '
        'NroOredenCuadroDeTexto
        '
        Me.NroOredenCuadroDeTexto.EsUnicoCampo = ""
        Me.NroOredenCuadroDeTexto.EsUnicoCampoID = ""
        Me.NroOredenCuadroDeTexto.EsUnicoID = 0
        Me.NroOredenCuadroDeTexto.EsUnicoTabla = ""
        Me.NroOredenCuadroDeTexto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NroOredenCuadroDeTexto.Location = New System.Drawing.Point(658, 97)
        Me.NroOredenCuadroDeTexto.MaxLength = 10
        Me.NroOredenCuadroDeTexto.Minimo = 0
        Me.NroOredenCuadroDeTexto.Modificado = False
        Me.NroOredenCuadroDeTexto.Name = "NroOredenCuadroDeTexto"
        Me.NroOredenCuadroDeTexto.Numerico_EsNumerico = True
        Me.NroOredenCuadroDeTexto.Numerico_NumeroDecimales = 0
        Me.NroOredenCuadroDeTexto.Numerico_SeparadorMiles = False
        Me.NroOredenCuadroDeTexto.Obligatorio = False
        Me.NroOredenCuadroDeTexto.ParametroID = 0
        Me.NroOredenCuadroDeTexto.Size = New System.Drawing.Size(97, 22)
        Me.NroOredenCuadroDeTexto.TabIndex = 8
        Me.NroOredenCuadroDeTexto.Text = "0"
        Me.NroOredenCuadroDeTexto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NroOredenCuadroDeTexto.ValorMaximo = 0
        Me.NroOredenCuadroDeTexto.ValorMinimo = 0
        '
        'EspecificacionCuadroDeTexto
        '
        Me.EspecificacionCuadroDeTexto.EsUnicoCampo = ""
        Me.EspecificacionCuadroDeTexto.EsUnicoCampoID = ""
        Me.EspecificacionCuadroDeTexto.EsUnicoID = 0
        Me.EspecificacionCuadroDeTexto.EsUnicoTabla = ""
        Me.EspecificacionCuadroDeTexto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EspecificacionCuadroDeTexto.Location = New System.Drawing.Point(111, 292)
        Me.EspecificacionCuadroDeTexto.MaxLength = 250123
        Me.EspecificacionCuadroDeTexto.Minimo = 0
        Me.EspecificacionCuadroDeTexto.Modificado = False
        Me.EspecificacionCuadroDeTexto.Multiline = True
        Me.EspecificacionCuadroDeTexto.Name = "EspecificacionCuadroDeTexto"
        Me.EspecificacionCuadroDeTexto.Numerico_EsNumerico = False
        Me.EspecificacionCuadroDeTexto.Numerico_NumeroDecimales = 0
        Me.EspecificacionCuadroDeTexto.Numerico_SeparadorMiles = False
        Me.EspecificacionCuadroDeTexto.Obligatorio = False
        Me.EspecificacionCuadroDeTexto.ParametroID = 0
        Me.EspecificacionCuadroDeTexto.Size = New System.Drawing.Size(587, 29)
        Me.EspecificacionCuadroDeTexto.TabIndex = 11
        Me.EspecificacionCuadroDeTexto.ValorMaximo = 0
        Me.EspecificacionCuadroDeTexto.ValorMinimo = 0
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(0, 295)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(105, 16)
        Me.Label12.TabIndex = 1000000062
        Me.Label12.Text = "Especificacion : "
        '
        'RecordatorioDateTimePicker
        '
        Me.RecordatorioDateTimePicker.CustomFormat = "dd/MM/yyyy HH:mm"
        Me.RecordatorioDateTimePicker.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RecordatorioDateTimePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.RecordatorioDateTimePicker.Location = New System.Drawing.Point(864, 49)
        Me.RecordatorioDateTimePicker.Name = "RecordatorioDateTimePicker"
        Me.RecordatorioDateTimePicker.Size = New System.Drawing.Size(138, 22)
        Me.RecordatorioDateTimePicker.TabIndex = 0
        '
        'cambiochb
        '
        Me.cambiochb.AutoSize = True
        Me.cambiochb.Checked = True
        Me.cambiochb.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cambiochb.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cambiochb.Location = New System.Drawing.Point(816, 215)
        Me.cambiochb.Name = "cambiochb"
        Me.cambiochb.Size = New System.Drawing.Size(15, 14)
        Me.cambiochb.TabIndex = 14
        Me.cambiochb.UseVisualStyleBackColor = True
        '
        'CampoNombreCuadroDeTexto
        '
        Me.CampoNombreCuadroDeTexto.EsUnicoCampo = ""
        Me.CampoNombreCuadroDeTexto.EsUnicoCampoID = ""
        Me.CampoNombreCuadroDeTexto.EsUnicoID = 0
        Me.CampoNombreCuadroDeTexto.EsUnicoTabla = ""
        Me.CampoNombreCuadroDeTexto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CampoNombreCuadroDeTexto.Location = New System.Drawing.Point(111, 380)
        Me.CampoNombreCuadroDeTexto.MaxLength = 50
        Me.CampoNombreCuadroDeTexto.Minimo = 0
        Me.CampoNombreCuadroDeTexto.Modificado = False
        Me.CampoNombreCuadroDeTexto.Name = "CampoNombreCuadroDeTexto"
        Me.CampoNombreCuadroDeTexto.Numerico_EsNumerico = False
        Me.CampoNombreCuadroDeTexto.Numerico_NumeroDecimales = 0
        Me.CampoNombreCuadroDeTexto.Numerico_SeparadorMiles = False
        Me.CampoNombreCuadroDeTexto.Obligatorio = False
        Me.CampoNombreCuadroDeTexto.ParametroID = 0
        Me.CampoNombreCuadroDeTexto.Size = New System.Drawing.Size(189, 22)
        Me.CampoNombreCuadroDeTexto.TabIndex = 13
        Me.CampoNombreCuadroDeTexto.ValorMaximo = 0
        Me.CampoNombreCuadroDeTexto.ValorMinimo = 0
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(9, 383)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(90, 16)
        Me.Label13.TabIndex = 1000000066
        Me.Label13.Text = "#NOMBRE# : "
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(719, 53)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(137, 16)
        Me.Label14.TabIndex = 1000000067
        Me.Label14.Text = "Fecha Recordatorio : "
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(743, 214)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(64, 16)
        Me.Label15.TabIndex = 1000000068
        Me.Label15.Text = "Cambio : "
        '
        'Button2
        '
        Me.Button2.BackgroundImage = CType(resources.GetObject("Button2.BackgroundImage"), System.Drawing.Image)
        Me.Button2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button2.Location = New System.Drawing.Point(168, 3)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(41, 36)
        Me.Button2.TabIndex = 1000000069
        Me.Button2.UseVisualStyleBackColor = True
        '
        'frmEntClientes_NT
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1027, 644)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.CampoNombreCuadroDeTexto)
        Me.Controls.Add(Me.cambiochb)
        Me.Controls.Add(Me.RecordatorioDateTimePicker)
        Me.Controls.Add(Me.EspecificacionCuadroDeTexto)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.ObservacionCuadroDeTexto)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.DireccionCuadroDeTexto)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.cboZonaID)
        Me.Controls.Add(Me.btnNutricion)
        Me.Controls.Add(Me.btnSuperFormulario)
        Me.Controls.Add(Me.TabControl1)
        Me.KeyPreview = True
        Me.Name = "frmEntClientes_NT"
        Me.Text = "frmEntClientes_NT1"
        Me.Controls.SetChildIndex(Me.TabControl1, 0)
        Me.Controls.SetChildIndex(Me.btnSuperFormulario, 0)
        Me.Controls.SetChildIndex(Me.btnNutricion, 0)
        Me.Controls.SetChildIndex(Me.cboZonaID, 0)
        Me.Controls.SetChildIndex(Me.Label5, 0)
        Me.Controls.SetChildIndex(Me.Label7, 0)
        Me.Controls.SetChildIndex(Me.DireccionCuadroDeTexto, 0)
        Me.Controls.SetChildIndex(Me.Label10, 0)
        Me.Controls.SetChildIndex(Me.ObservacionCuadroDeTexto, 0)
        Me.Controls.SetChildIndex(Me.txtTodoCorrecto, 0)
        Me.Controls.SetChildIndex(Me.GroupBox1, 0)
        Me.Controls.SetChildIndex(Me.Label12, 0)
        Me.Controls.SetChildIndex(Me.EspecificacionCuadroDeTexto, 0)
        Me.Controls.SetChildIndex(Me.RecordatorioDateTimePicker, 0)
        Me.Controls.SetChildIndex(Me.cambiochb, 0)
        Me.Controls.SetChildIndex(Me.CampoNombreCuadroDeTexto, 0)
        Me.Controls.SetChildIndex(Me.Label13, 0)
        Me.Controls.SetChildIndex(Me.Label14, 0)
        Me.Controls.SetChildIndex(Me.Label15, 0)
        Me.Controls.SetChildIndex(Me.Button2, 0)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        CType(Me.dgvDetallePaquetes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.ToolStrip3.ResumeLayout(False)
        Me.ToolStrip3.PerformLayout()
        CType(Me.dgvControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.dgvDetallePagos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents dgvDetallePagos As System.Windows.Forms.DataGridView
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents ToolStrip3 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsInsertarDetalleControl As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsEliminarDetalleControl As System.Windows.Forms.ToolStripButton
    Friend WithEvents dgvControl As System.Windows.Forms.DataGridView
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsInsertarDetallePaquetes As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsModificarDetallePaquetes As System.Windows.Forms.ToolStripButton
    Friend WithEvents dgvDetallePaquetes As System.Windows.Forms.DataGridView
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsInsertarDetallePagos As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsModificarDetallePagos As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsEliminarDetallePagos As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnSuperFormulario As System.Windows.Forms.Button
    Friend WithEvents HabilitadoCheckbox As System.Windows.Forms.CheckBox
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents btnNutricion As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents DireccionCuadroDeTexto As ControlConsumo.CuadroDeTexto
    Friend WithEvents LatyCuadroDeTexto As ControlConsumo.CuadroDeTexto
    Friend WithEvents LonxCuadroDeTexto As ControlConsumo.CuadroDeTexto
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents ObservacionCuadroDeTexto As ControlConsumo.CuadroDeTexto
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents CelCuadroDeTexto As ControlConsumo.CuadroDeTexto
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents ConsultaDateTimePicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents cboZonaID As ControlConsumo.ComboSYBEMEX
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents NroOredenCuadroDeTexto As ControlConsumo.CuadroDeTexto
    Friend WithEvents EspecificacionCuadroDeTexto As ControlConsumo.CuadroDeTexto
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents cboPaquete As ControlConsumo.ComboSYBEMEX
    Friend WithEvents tsModificarDetalleControl As System.Windows.Forms.ToolStripButton
    Friend WithEvents NombreCuadroDeTexto As ControlConsumo.ComboSYBEMEX
    Friend WithEvents BtnBuscar As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents ApellidosCuadroDeTexto As ControlConsumo.ComboSYBEMEX
    Friend WithEvents RecordatorioDateTimePicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents cambiochb As System.Windows.Forms.CheckBox
    Friend WithEvents CampoNombreCuadroDeTexto As ControlConsumo.CuadroDeTexto
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
End Class
