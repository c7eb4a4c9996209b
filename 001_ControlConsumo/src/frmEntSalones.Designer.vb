<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEntSalones
    Inherits FrmAHeredarEnt2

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEntSalones))
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.NombreCuadroDeTexto = New ControlConsumo.CuadroDeTexto()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.tsDetalleCompra = New System.Windows.Forms.ToolStrip()
        Me.tsbDetalleCompraInsertar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.tsbDetalleCompraEliminar = New System.Windows.Forms.ToolStripButton()
        Me.dgvCategorias_Impresorass = New System.Windows.Forms.DataGridView()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tbsAlamacenesInsertar = New System.Windows.Forms.ToolStripButton()
        Me.tbsalmacenesModificar = New System.Windows.Forms.ToolStripButton()
        Me.tbsAlmacenesEliminar = New System.Windows.Forms.ToolStripButton()
        Me.dgvCategorias_Almacenes = New System.Windows.Forms.DataGridView()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.tsbInseertarCategoria_salon = New System.Windows.Forms.ToolStripButton()
        Me.tsbEliminarCategoria_salon = New System.Windows.Forms.ToolStripButton()
        Me.dgvCategorias_Salones = New System.Windows.Forms.DataGridView()
        Me.cboImpresoraCuenta = New ControlConsumo.ComboSYBEMEX()
        Me.lblImpresoraCuenta = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.cboFactura = New ControlConsumo.ComboSYBEMEX()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.tsDetalleCompra.SuspendLayout()
        CType(Me.dgvCategorias_Impresorass, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.dgvCategorias_Almacenes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        CType(Me.dgvCategorias_Salones, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'NombreCuadroDeTexto
        '
        Me.NombreCuadroDeTexto.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.NombreCuadroDeTexto.BackColor = System.Drawing.Color.White
        Me.NombreCuadroDeTexto.EsUnicoCampo = "Nombre"
        Me.NombreCuadroDeTexto.EsUnicoCampoID = "SalonId"
        Me.NombreCuadroDeTexto.EsUnicoID = 0
        Me.NombreCuadroDeTexto.EsUnicoTabla = "Salones"
        Me.NombreCuadroDeTexto.Location = New System.Drawing.Point(112, 50)
        Me.NombreCuadroDeTexto.MaxLength = 200
        Me.NombreCuadroDeTexto.Minimo = 0
        Me.NombreCuadroDeTexto.Modificado = False
        Me.NombreCuadroDeTexto.Name = "NombreCuadroDeTexto"
        Me.NombreCuadroDeTexto.Numerico_EsNumerico = False
        Me.NombreCuadroDeTexto.Numerico_NumeroDecimales = 0
        Me.NombreCuadroDeTexto.Numerico_SeparadorMiles = False
        Me.NombreCuadroDeTexto.Obligatorio = True
        Me.NombreCuadroDeTexto.ParametroID = 0
        Me.NombreCuadroDeTexto.Size = New System.Drawing.Size(265, 20)
        Me.NombreCuadroDeTexto.TabIndex = 1
        Me.NombreCuadroDeTexto.ValorMaximo = 0.0R
        Me.NombreCuadroDeTexto.ValorMinimo = 0.0R
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(62, 53)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(44, 13)
        Me.Label1.TabIndex = 1000000003
        Me.Label1.Text = "Nombre"
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Location = New System.Drawing.Point(3, 140)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(540, 318)
        Me.TabControl1.TabIndex = 1000000030
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.tsDetalleCompra)
        Me.TabPage1.Controls.Add(Me.dgvCategorias_Impresorass)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(532, 292)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Impresoras Asociadas"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'tsDetalleCompra
        '
        Me.tsDetalleCompra.Dock = System.Windows.Forms.DockStyle.Right
        Me.tsDetalleCompra.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbDetalleCompraInsertar, Me.ToolStripButton1, Me.tsbDetalleCompraEliminar})
        Me.tsDetalleCompra.Location = New System.Drawing.Point(505, 3)
        Me.tsDetalleCompra.Name = "tsDetalleCompra"
        Me.tsDetalleCompra.Size = New System.Drawing.Size(24, 286)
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
        'ToolStripButton1
        '
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton1.Image = CType(resources.GetObject("ToolStripButton1.Image"), System.Drawing.Image)
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(21, 20)
        Me.ToolStripButton1.Text = "ToolStripButton1"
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
        'dgvCategorias_Impresorass
        '
        Me.dgvCategorias_Impresorass.AllowUserToAddRows = False
        Me.dgvCategorias_Impresorass.AllowUserToDeleteRows = False
        Me.dgvCategorias_Impresorass.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvCategorias_Impresorass.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvCategorias_Impresorass.Location = New System.Drawing.Point(3, 3)
        Me.dgvCategorias_Impresorass.Name = "dgvCategorias_Impresorass"
        Me.dgvCategorias_Impresorass.ReadOnly = True
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Info
        Me.dgvCategorias_Impresorass.RowsDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvCategorias_Impresorass.RowTemplate.Height = 24
        Me.dgvCategorias_Impresorass.Size = New System.Drawing.Size(499, 286)
        Me.dgvCategorias_Impresorass.TabIndex = 13
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.ToolStrip1)
        Me.TabPage2.Controls.Add(Me.dgvCategorias_Almacenes)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(532, 292)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Almacenes Asociados"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Right
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tbsAlamacenesInsertar, Me.tbsalmacenesModificar, Me.tbsAlmacenesEliminar})
        Me.ToolStrip1.Location = New System.Drawing.Point(505, 3)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(24, 286)
        Me.ToolStrip1.TabIndex = 16
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'tbsAlamacenesInsertar
        '
        Me.tbsAlamacenesInsertar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbsAlamacenesInsertar.Image = My.Resources.Resources.Insertar__NET
        Me.tbsAlamacenesInsertar.Name = "tbsAlamacenesInsertar"
        Me.tbsAlamacenesInsertar.RightToLeftAutoMirrorImage = True
        Me.tbsAlamacenesInsertar.Size = New System.Drawing.Size(21, 20)
        Me.tbsAlamacenesInsertar.Text = "Insertar"
        Me.tbsAlamacenesInsertar.ToolTipText = "Nuevo"
        '
        'tbsalmacenesModificar
        '
        Me.tbsalmacenesModificar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbsalmacenesModificar.Image = CType(resources.GetObject("tbsalmacenesModificar.Image"), System.Drawing.Image)
        Me.tbsalmacenesModificar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbsalmacenesModificar.Name = "tbsalmacenesModificar"
        Me.tbsalmacenesModificar.Size = New System.Drawing.Size(21, 20)
        Me.tbsalmacenesModificar.Text = "ToolStripButton1"
        '
        'tbsAlmacenesEliminar
        '
        Me.tbsAlmacenesEliminar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbsAlmacenesEliminar.Image = My.Resources.Resources.Eliminar__NET
        Me.tbsAlmacenesEliminar.Name = "tbsAlmacenesEliminar"
        Me.tbsAlmacenesEliminar.RightToLeftAutoMirrorImage = True
        Me.tbsAlmacenesEliminar.Size = New System.Drawing.Size(21, 20)
        Me.tbsAlmacenesEliminar.Text = "Eliminar"
        Me.tbsAlmacenesEliminar.ToolTipText = "Eliminar"
        '
        'dgvCategorias_Almacenes
        '
        Me.dgvCategorias_Almacenes.AllowUserToAddRows = False
        Me.dgvCategorias_Almacenes.AllowUserToDeleteRows = False
        Me.dgvCategorias_Almacenes.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvCategorias_Almacenes.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvCategorias_Almacenes.Location = New System.Drawing.Point(3, 3)
        Me.dgvCategorias_Almacenes.Name = "dgvCategorias_Almacenes"
        Me.dgvCategorias_Almacenes.ReadOnly = True
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Info
        Me.dgvCategorias_Almacenes.RowsDefaultCellStyle = DataGridViewCellStyle3
        Me.dgvCategorias_Almacenes.RowTemplate.Height = 24
        Me.dgvCategorias_Almacenes.Size = New System.Drawing.Size(499, 286)
        Me.dgvCategorias_Almacenes.TabIndex = 15
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.ToolStrip2)
        Me.TabPage3.Controls.Add(Me.dgvCategorias_Salones)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(532, 292)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Categorias  Asociadas"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'ToolStrip2
        '
        Me.ToolStrip2.Dock = System.Windows.Forms.DockStyle.Right
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbInseertarCategoria_salon, Me.tsbEliminarCategoria_salon})
        Me.ToolStrip2.Location = New System.Drawing.Point(505, 3)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(24, 286)
        Me.ToolStrip2.TabIndex = 16
        Me.ToolStrip2.Text = "ToolStrip1"
        '
        'tsbInseertarCategoria_salon
        '
        Me.tsbInseertarCategoria_salon.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbInseertarCategoria_salon.Image = My.Resources.Resources.Insertar__NET
        Me.tsbInseertarCategoria_salon.Name = "tsbInseertarCategoria_salon"
        Me.tsbInseertarCategoria_salon.RightToLeftAutoMirrorImage = True
        Me.tsbInseertarCategoria_salon.Size = New System.Drawing.Size(21, 20)
        Me.tsbInseertarCategoria_salon.Text = "Insertar"
        Me.tsbInseertarCategoria_salon.ToolTipText = "Nuevo"
        '
        'tsbEliminarCategoria_salon
        '
        Me.tsbEliminarCategoria_salon.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbEliminarCategoria_salon.Image = My.Resources.Resources.Eliminar__NET
        Me.tsbEliminarCategoria_salon.Name = "tsbEliminarCategoria_salon"
        Me.tsbEliminarCategoria_salon.RightToLeftAutoMirrorImage = True
        Me.tsbEliminarCategoria_salon.Size = New System.Drawing.Size(21, 20)
        Me.tsbEliminarCategoria_salon.Text = "Eliminar"
        Me.tsbEliminarCategoria_salon.ToolTipText = "Eliminar"
        '
        'dgvCategorias_Salones
        '
        Me.dgvCategorias_Salones.AllowUserToAddRows = False
        Me.dgvCategorias_Salones.AllowUserToDeleteRows = False
        Me.dgvCategorias_Salones.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvCategorias_Salones.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvCategorias_Salones.Location = New System.Drawing.Point(3, 3)
        Me.dgvCategorias_Salones.Name = "dgvCategorias_Salones"
        Me.dgvCategorias_Salones.ReadOnly = True
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Info
        Me.dgvCategorias_Salones.RowsDefaultCellStyle = DataGridViewCellStyle4
        Me.dgvCategorias_Salones.RowTemplate.Height = 24
        Me.dgvCategorias_Salones.Size = New System.Drawing.Size(499, 286)
        Me.dgvCategorias_Salones.TabIndex = 15
        '
        'cboImpresoraCuenta
        '
        Me.cboImpresoraCuenta.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboImpresoraCuenta.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboImpresoraCuenta.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboImpresoraCuenta.FormattingEnabled = True
        Me.cboImpresoraCuenta.Location = New System.Drawing.Point(112, 76)
        Me.cboImpresoraCuenta.Name = "cboImpresoraCuenta"
        Me.cboImpresoraCuenta.Size = New System.Drawing.Size(265, 21)
        Me.cboImpresoraCuenta.TabIndex = 1000000032
        '
        'lblImpresoraCuenta
        '
        Me.lblImpresoraCuenta.AutoSize = True
        Me.lblImpresoraCuenta.Location = New System.Drawing.Point(16, 74)
        Me.lblImpresoraCuenta.Name = "lblImpresoraCuenta"
        Me.lblImpresoraCuenta.Size = New System.Drawing.Size(93, 26)
        Me.lblImpresoraCuenta.TabIndex = 1000000031
        Me.lblImpresoraCuenta.Text = "Impresora Cuenta " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Nombre Fisico:"
        '
        'Button1
        '
        Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button1.Location = New System.Drawing.Point(456, 58)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 42)
        Me.Button1.TabIndex = 1000000033
        Me.Button1.Text = "Asociar Mesero"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'cboFactura
        '
        Me.cboFactura.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboFactura.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboFactura.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboFactura.FormattingEnabled = True
        Me.cboFactura.Location = New System.Drawing.Point(112, 107)
        Me.cboFactura.Name = "cboFactura"
        Me.cboFactura.Size = New System.Drawing.Size(265, 21)
        Me.cboFactura.TabIndex = 1000000035
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(16, 105)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(95, 26)
        Me.Label2.TabIndex = 1000000034
        Me.Label2.Text = "Impresora Factura " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Nombre Fisico:"
        '
        'frmEntSalones
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(543, 459)
        Me.Controls.Add(Me.cboFactura)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.cboImpresoraCuenta)
        Me.Controls.Add(Me.lblImpresoraCuenta)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.NombreCuadroDeTexto)
        Me.KeyPreview = True
        Me.Name = "frmEntSalones"
        Me.Controls.SetChildIndex(Me.txtTodoCorrecto, 0)
        Me.Controls.SetChildIndex(Me.NombreCuadroDeTexto, 0)
        Me.Controls.SetChildIndex(Me.Label1, 0)
        Me.Controls.SetChildIndex(Me.TabControl1, 0)
        Me.Controls.SetChildIndex(Me.lblImpresoraCuenta, 0)
        Me.Controls.SetChildIndex(Me.cboImpresoraCuenta, 0)
        Me.Controls.SetChildIndex(Me.Button1, 0)
        Me.Controls.SetChildIndex(Me.Label2, 0)
        Me.Controls.SetChildIndex(Me.cboFactura, 0)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.tsDetalleCompra.ResumeLayout(False)
        Me.tsDetalleCompra.PerformLayout()
        CType(Me.dgvCategorias_Impresorass, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.dgvCategorias_Almacenes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        CType(Me.dgvCategorias_Salones, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents NombreCuadroDeTexto As ControlConsumo.CuadroDeTexto
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents tsDetalleCompra As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbDetalleCompraInsertar As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbDetalleCompraEliminar As System.Windows.Forms.ToolStripButton
    Friend WithEvents dgvCategorias_Impresorass As System.Windows.Forms.DataGridView
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents cboImpresoraCuenta As ControlConsumo.ComboSYBEMEX
    Friend WithEvents lblImpresoraCuenta As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tbsAlamacenesInsertar As System.Windows.Forms.ToolStripButton
    Friend WithEvents tbsalmacenesModificar As System.Windows.Forms.ToolStripButton
    Friend WithEvents tbsAlmacenesEliminar As System.Windows.Forms.ToolStripButton
    Friend WithEvents dgvCategorias_Almacenes As System.Windows.Forms.DataGridView
    Friend WithEvents cboFactura As ControlConsumo.ComboSYBEMEX
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbInseertarCategoria_salon As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbEliminarCategoria_salon As System.Windows.Forms.ToolStripButton
    Friend WithEvents dgvCategorias_Salones As System.Windows.Forms.DataGridView
End Class
