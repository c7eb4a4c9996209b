<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmProductos
    Inherits ControlConsumo.FrmAheredar2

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
        Me.components = New System.ComponentModel.Container()
        Dim BannerTextInfo1 As Syncfusion.Windows.Forms.BannerTextInfo = New Syncfusion.Windows.Forms.BannerTextInfo()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmProductos))
        Me.dgvProductos = New ControlConsumo.MyDataGridView()
        Me.butCategorias = New System.Windows.Forms.Button()
        Me.butImpresoras = New System.Windows.Forms.Button()
        Me.chbCodigo = New System.Windows.Forms.CheckBox()
        Me.chbAlaVenta = New System.Windows.Forms.CheckBox()
        Me.txtCodigo = New System.Windows.Forms.TextBox()
        Me.MiMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.butOcultarProductos = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ImportarRecetasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReglasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.butEditarPrecios = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.PonerProductosEnMayusculasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PonerRoductosEnMinusculasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.butFind = New System.Windows.Forms.Button()
        Me.BannerTextProvider1 = New Syncfusion.Windows.Forms.BannerTextProvider(Me.components)
        Me.chbConsolidarSuc = New System.Windows.Forms.CheckBox()
        CType(Me.dgvProductos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MiMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'dgvProductos
        '
        Me.dgvProductos.AllowUserToOrderColumns = True
        Me.dgvProductos.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableWithoutHeaderText
        Me.dgvProductos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvProductos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvProductos.Location = New System.Drawing.Point(0, 39)
        Me.dgvProductos.Name = "dgvProductos"
        Me.dgvProductos.Size = New System.Drawing.Size(948, 456)
        Me.dgvProductos.TabIndex = 12
        '
        'butCategorias
        '
        Me.butCategorias.Location = New System.Drawing.Point(535, 2)
        Me.butCategorias.Name = "butCategorias"
        Me.butCategorias.Size = New System.Drawing.Size(75, 34)
        Me.butCategorias.TabIndex = 13
        Me.butCategorias.Text = "Categorias"
        Me.butCategorias.UseVisualStyleBackColor = True
        '
        'butImpresoras
        '
        Me.butImpresoras.Location = New System.Drawing.Point(614, 2)
        Me.butImpresoras.Name = "butImpresoras"
        Me.butImpresoras.Size = New System.Drawing.Size(75, 34)
        Me.butImpresoras.TabIndex = 14
        Me.butImpresoras.Text = "Impresoras"
        Me.butImpresoras.UseVisualStyleBackColor = True
        '
        'chbCodigo
        '
        Me.chbCodigo.AutoSize = True
        Me.chbCodigo.Location = New System.Drawing.Point(695, 0)
        Me.chbCodigo.Name = "chbCodigo"
        Me.chbCodigo.Size = New System.Drawing.Size(130, 17)
        Me.chbCodigo.TabIndex = 15
        Me.chbCodigo.Text = "Asignar Codigos Barra"
        Me.chbCodigo.UseVisualStyleBackColor = True
        Me.chbCodigo.Visible = False
        '
        'chbAlaVenta
        '
        Me.chbAlaVenta.AutoSize = True
        Me.chbAlaVenta.Checked = True
        Me.chbAlaVenta.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chbAlaVenta.Location = New System.Drawing.Point(222, 12)
        Me.chbAlaVenta.Name = "chbAlaVenta"
        Me.chbAlaVenta.Size = New System.Drawing.Size(128, 17)
        Me.chbAlaVenta.TabIndex = 16
        Me.chbAlaVenta.Text = "Habilitado para Venta"
        Me.chbAlaVenta.UseVisualStyleBackColor = True
        '
        'txtCodigo
        '
        BannerTextInfo1.Text = "Buscar x Columna seleccionada"
        BannerTextInfo1.Visible = True
        Me.BannerTextProvider1.SetBannerText(Me.txtCodigo, BannerTextInfo1)
        Me.txtCodigo.Location = New System.Drawing.Point(371, 9)
        Me.txtCodigo.Name = "txtCodigo"
        Me.txtCodigo.Size = New System.Drawing.Size(130, 20)
        Me.txtCodigo.TabIndex = 19
        '
        'MiMenu
        '
        Me.MiMenu.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.MiMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.butOcultarProductos, Me.ToolStripSeparator5, Me.ImportarRecetasToolStripMenuItem, Me.ReglasToolStripMenuItem, Me.ToolStripSeparator6, Me.butEditarPrecios, Me.ToolStripSeparator1, Me.PonerProductosEnMayusculasToolStripMenuItem, Me.PonerRoductosEnMinusculasToolStripMenuItem})
        Me.MiMenu.Name = "MiMenu"
        Me.MiMenu.ShowImageMargin = False
        Me.MiMenu.Size = New System.Drawing.Size(219, 154)
        '
        'butOcultarProductos
        '
        Me.butOcultarProductos.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.butOcultarProductos.Name = "butOcultarProductos"
        Me.butOcultarProductos.Size = New System.Drawing.Size(218, 22)
        Me.butOcultarProductos.Text = "Copiar todo (cabeceras)"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(215, 6)
        '
        'ImportarRecetasToolStripMenuItem
        '
        Me.ImportarRecetasToolStripMenuItem.Name = "ImportarRecetasToolStripMenuItem"
        Me.ImportarRecetasToolStripMenuItem.Size = New System.Drawing.Size(218, 22)
        Me.ImportarRecetasToolStripMenuItem.Text = "Importar Recetas"
        '
        'ReglasToolStripMenuItem
        '
        Me.ReglasToolStripMenuItem.Name = "ReglasToolStripMenuItem"
        Me.ReglasToolStripMenuItem.Size = New System.Drawing.Size(218, 22)
        Me.ReglasToolStripMenuItem.Text = "Reglas"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(215, 6)
        '
        'butEditarPrecios
        '
        Me.butEditarPrecios.Name = "butEditarPrecios"
        Me.butEditarPrecios.Size = New System.Drawing.Size(218, 22)
        Me.butEditarPrecios.Text = "Editar Precios"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(215, 6)
        '
        'PonerProductosEnMayusculasToolStripMenuItem
        '
        Me.PonerProductosEnMayusculasToolStripMenuItem.Name = "PonerProductosEnMayusculasToolStripMenuItem"
        Me.PonerProductosEnMayusculasToolStripMenuItem.Size = New System.Drawing.Size(218, 22)
        Me.PonerProductosEnMayusculasToolStripMenuItem.Text = "Poner productos en mayusculas"
        '
        'PonerRoductosEnMinusculasToolStripMenuItem
        '
        Me.PonerRoductosEnMinusculasToolStripMenuItem.Name = "PonerRoductosEnMinusculasToolStripMenuItem"
        Me.PonerRoductosEnMinusculasToolStripMenuItem.Size = New System.Drawing.Size(218, 22)
        Me.PonerRoductosEnMinusculasToolStripMenuItem.Text = "Poner productos en minusculas"
        '
        'butFind
        '
        Me.butFind.BackgroundImage = My.Resources.Resources.search_icon
        Me.butFind.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.butFind.Location = New System.Drawing.Point(502, 7)
        Me.butFind.Name = "butFind"
        Me.butFind.Size = New System.Drawing.Size(25, 23)
        Me.butFind.TabIndex = 20
        Me.butFind.UseVisualStyleBackColor = True
        '
        'chbConsolidarSuc
        '
        Me.chbConsolidarSuc.AutoSize = True
        Me.chbConsolidarSuc.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chbConsolidarSuc.ForeColor = System.Drawing.Color.Red
        Me.chbConsolidarSuc.Location = New System.Drawing.Point(695, 17)
        Me.chbConsolidarSuc.Name = "chbConsolidarSuc"
        Me.chbConsolidarSuc.Size = New System.Drawing.Size(182, 20)
        Me.chbConsolidarSuc.TabIndex = 44
        Me.chbConsolidarSuc.Text = "Consolidar Sucursales"
        Me.chbConsolidarSuc.UseVisualStyleBackColor = True
        '
        'frmProductos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(948, 495)
        Me.Controls.Add(Me.chbConsolidarSuc)
        Me.Controls.Add(Me.butFind)
        Me.Controls.Add(Me.txtCodigo)
        Me.Controls.Add(Me.chbAlaVenta)
        Me.Controls.Add(Me.chbCodigo)
        Me.Controls.Add(Me.dgvProductos)
        Me.Controls.Add(Me.butImpresoras)
        Me.Controls.Add(Me.butCategorias)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frmProductos"
        Me.Text = "Productos"
        Me.Controls.SetChildIndex(Me.butCategorias, 0)
        Me.Controls.SetChildIndex(Me.butImpresoras, 0)
        Me.Controls.SetChildIndex(Me.dgvProductos, 0)
        Me.Controls.SetChildIndex(Me.chbCodigo, 0)
        Me.Controls.SetChildIndex(Me.chbAlaVenta, 0)
        Me.Controls.SetChildIndex(Me.txtCodigo, 0)
        Me.Controls.SetChildIndex(Me.butFind, 0)
        Me.Controls.SetChildIndex(Me.chbConsolidarSuc, 0)
        CType(Me.dgvProductos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MiMenu.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dgvProductos As ControlConsumo.MyDataGridView
    Friend WithEvents butCategorias As System.Windows.Forms.Button
    Friend WithEvents butImpresoras As System.Windows.Forms.Button
    Friend WithEvents chbCodigo As System.Windows.Forms.CheckBox
    Friend WithEvents chbAlaVenta As System.Windows.Forms.CheckBox
    Friend WithEvents txtCodigo As System.Windows.Forms.TextBox
    Friend WithEvents MiMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents butOcultarProductos As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ImportarRecetasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReglasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents butFind As System.Windows.Forms.Button
    Friend WithEvents BannerTextProvider1 As Syncfusion.Windows.Forms.BannerTextProvider
    Friend WithEvents chbConsolidarSuc As CheckBox
    Friend WithEvents PonerProductosEnMayusculasToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents PonerRoductosEnMinusculasToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As ToolStripSeparator
    Friend WithEvents butEditarPrecios As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
End Class
