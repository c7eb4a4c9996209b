<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEntTipoEnvios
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEntTipoEnvios))
        Me.txtNombre = New ControlConsumo.CuadroDeTexto()
        Me.lblNombre = New System.Windows.Forms.Label()
        Me.OrdenCuadroDeTexto = New ControlConsumo.CuadroDeTexto()
        Me.lblUsuario = New System.Windows.Forms.Label()
        Me.chbActivo = New System.Windows.Forms.CheckBox()
        Me.cboTarjetaCuenta = New ControlConsumo.ComboSYBEMEX()
        Me.cboCuponesCuenta = New ControlConsumo.ComboSYBEMEX()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.chbDeliveryExterno = New System.Windows.Forms.CheckBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.dgvProds = New System.Windows.Forms.DataGridView()
        Me.butExportarCSV = New System.Windows.Forms.Button()
        Me.butComparar = New System.Windows.Forms.Button()
        Me.chbConsolidarSuc = New System.Windows.Forms.CheckBox()
        Me.chbConsolidarPrecioBase = New System.Windows.Forms.CheckBox()
        Me.Todos = New System.Windows.Forms.RadioButton()
        Me.rbDesh = New System.Windows.Forms.RadioButton()
        Me.rbHab = New System.Windows.Forms.RadioButton()
        Me.cboTipoPedidosYa = New ControlConsumo.ComboSYBEMEX()
        Me.lblTipoPedidosYa = New System.Windows.Forms.Label()
        CType(Me.dgvProds, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtNombre
        '
        Me.txtNombre.EsUnicoCampo = "Nombre"
        Me.txtNombre.EsUnicoCampoID = "TipoEnvioID"
        Me.txtNombre.EsUnicoID = 0
        Me.txtNombre.EsUnicoTabla = "TipoEnvios"
        Me.txtNombre.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNombre.Location = New System.Drawing.Point(122, 128)
        Me.txtNombre.MaxLength = 50
        Me.txtNombre.Minimo = 0
        Me.txtNombre.Modificado = False
        Me.txtNombre.Name = "txtNombre"
        Me.txtNombre.Numerico_EsNumerico = False
        Me.txtNombre.Numerico_NumeroDecimales = 0
        Me.txtNombre.Numerico_SeparadorMiles = False
        Me.txtNombre.Obligatorio = False
        Me.txtNombre.ParametroID = 0
        Me.txtNombre.Size = New System.Drawing.Size(205, 21)
        Me.txtNombre.TabIndex = 1
        Me.txtNombre.ValorMaximo = 0R
        Me.txtNombre.ValorMinimo = 0R
        '
        'lblNombre
        '
        Me.lblNombre.AutoSize = True
        Me.lblNombre.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNombre.Location = New System.Drawing.Point(66, 130)
        Me.lblNombre.Name = "lblNombre"
        Me.lblNombre.Size = New System.Drawing.Size(52, 15)
        Me.lblNombre.TabIndex = 1000000008
        Me.lblNombre.Text = "Nombre"
        '
        'OrdenCuadroDeTexto
        '
        Me.OrdenCuadroDeTexto.EsUnicoCampo = ""
        Me.OrdenCuadroDeTexto.EsUnicoCampoID = ""
        Me.OrdenCuadroDeTexto.EsUnicoID = 0
        Me.OrdenCuadroDeTexto.EsUnicoTabla = ""
        Me.OrdenCuadroDeTexto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OrdenCuadroDeTexto.Location = New System.Drawing.Point(122, 155)
        Me.OrdenCuadroDeTexto.MaxLength = 50
        Me.OrdenCuadroDeTexto.Minimo = 0
        Me.OrdenCuadroDeTexto.Modificado = False
        Me.OrdenCuadroDeTexto.Name = "OrdenCuadroDeTexto"
        Me.OrdenCuadroDeTexto.Numerico_EsNumerico = True
        Me.OrdenCuadroDeTexto.Numerico_NumeroDecimales = 0
        Me.OrdenCuadroDeTexto.Numerico_SeparadorMiles = False
        Me.OrdenCuadroDeTexto.Obligatorio = False
        Me.OrdenCuadroDeTexto.ParametroID = 0
        Me.OrdenCuadroDeTexto.Size = New System.Drawing.Size(75, 21)
        Me.OrdenCuadroDeTexto.TabIndex = 2
        Me.OrdenCuadroDeTexto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.OrdenCuadroDeTexto.ValorMaximo = 0R
        Me.OrdenCuadroDeTexto.ValorMinimo = 0R
        '
        'lblUsuario
        '
        Me.lblUsuario.AutoSize = True
        Me.lblUsuario.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUsuario.Location = New System.Drawing.Point(77, 155)
        Me.lblUsuario.Name = "lblUsuario"
        Me.lblUsuario.Size = New System.Drawing.Size(41, 15)
        Me.lblUsuario.TabIndex = 1000000008
        Me.lblUsuario.Text = "Orden"
        '
        'chbActivo
        '
        Me.chbActivo.AutoSize = True
        Me.chbActivo.Checked = True
        Me.chbActivo.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chbActivo.Location = New System.Drawing.Point(122, 105)
        Me.chbActivo.Name = "chbActivo"
        Me.chbActivo.Size = New System.Drawing.Size(56, 17)
        Me.chbActivo.TabIndex = 1000000010
        Me.chbActivo.Text = "Activo"
        Me.chbActivo.UseVisualStyleBackColor = True
        '
        'cboTarjetaCuenta
        '
        Me.cboTarjetaCuenta.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTarjetaCuenta.FormattingEnabled = True
        Me.cboTarjetaCuenta.Location = New System.Drawing.Point(122, 208)
        Me.cboTarjetaCuenta.Name = "cboTarjetaCuenta"
        Me.cboTarjetaCuenta.Size = New System.Drawing.Size(205, 21)
        Me.cboTarjetaCuenta.TabIndex = 3
        '
        'cboCuponesCuenta
        '
        Me.cboCuponesCuenta.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCuponesCuenta.FormattingEnabled = True
        Me.cboCuponesCuenta.Location = New System.Drawing.Point(122, 234)
        Me.cboCuponesCuenta.Name = "cboCuponesCuenta"
        Me.cboCuponesCuenta.Size = New System.Drawing.Size(205, 21)
        Me.cboCuponesCuenta.TabIndex = 4
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(17, 210)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(101, 15)
        Me.Label1.TabIndex = 1000000013
        Me.Label1.Text = "Cuenta deTarjeta"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(3, 235)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(115, 15)
        Me.Label2.TabIndex = 1000000014
        Me.Label2.Text = "Cuenta de Cupones"
        '
        'chbDeliveryExterno
        '
        Me.chbDeliveryExterno.AutoSize = True
        Me.chbDeliveryExterno.Location = New System.Drawing.Point(122, 184)
        Me.chbDeliveryExterno.Name = "chbDeliveryExterno"
        Me.chbDeliveryExterno.Size = New System.Drawing.Size(154, 17)
        Me.chbDeliveryExterno.TabIndex = 1000000017
        Me.chbDeliveryExterno.Text = "Tercializado (no se factura)"
        Me.chbDeliveryExterno.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(68, 182)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(50, 15)
        Me.Label3.TabIndex = 1000000018
        Me.Label3.Text = "Delivery"
        '
        'Button1
        '
        Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button1.Location = New System.Drawing.Point(2, 316)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(62, 36)
        Me.Button1.TabIndex = 1000000019
        Me.Button1.Text = "Limpiar Pedidos"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'dgvProds
        '
        Me.dgvProds.AllowUserToAddRows = False
        Me.dgvProds.AllowUserToDeleteRows = False
        Me.dgvProds.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvProds.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvProds.Location = New System.Drawing.Point(339, 65)
        Me.dgvProds.Name = "dgvProds"
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Info
        Me.dgvProds.RowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvProds.RowTemplate.Height = 24
        Me.dgvProds.Size = New System.Drawing.Size(625, 289)
        Me.dgvProds.TabIndex = 1000000020
        '
        'butExportarCSV
        '
        Me.butExportarCSV.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.butExportarCSV.Location = New System.Drawing.Point(144, 316)
        Me.butExportarCSV.Name = "butExportarCSV"
        Me.butExportarCSV.Size = New System.Drawing.Size(62, 36)
        Me.butExportarCSV.TabIndex = 1000000011
        Me.butExportarCSV.Text = "Export Prods"
        Me.butExportarCSV.UseVisualStyleBackColor = True
        Me.butExportarCSV.Visible = False
        '
        'butComparar
        '
        Me.butComparar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.butComparar.Location = New System.Drawing.Point(270, 316)
        Me.butComparar.Name = "butComparar"
        Me.butComparar.Size = New System.Drawing.Size(63, 36)
        Me.butComparar.TabIndex = 1000000015
        Me.butComparar.Text = "Comparar Prods"
        Me.butComparar.UseVisualStyleBackColor = True
        '
        'chbConsolidarSuc
        '
        Me.chbConsolidarSuc.AutoSize = True
        Me.chbConsolidarSuc.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chbConsolidarSuc.ForeColor = System.Drawing.Color.Red
        Me.chbConsolidarSuc.Location = New System.Drawing.Point(57, 52)
        Me.chbConsolidarSuc.Name = "chbConsolidarSuc"
        Me.chbConsolidarSuc.Size = New System.Drawing.Size(259, 20)
        Me.chbConsolidarSuc.TabIndex = 1000000053
        Me.chbConsolidarSuc.Text = "Consolidar Sucursales (x nombre)"
        Me.chbConsolidarSuc.UseVisualStyleBackColor = True
        '
        'chbConsolidarPrecioBase
        '
        Me.chbConsolidarPrecioBase.AutoSize = True
        Me.chbConsolidarPrecioBase.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chbConsolidarPrecioBase.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.chbConsolidarPrecioBase.Location = New System.Drawing.Point(57, 76)
        Me.chbConsolidarPrecioBase.Name = "chbConsolidarPrecioBase"
        Me.chbConsolidarPrecioBase.Size = New System.Drawing.Size(176, 19)
        Me.chbConsolidarPrecioBase.TabIndex = 1000000054
        Me.chbConsolidarPrecioBase.Text = "Consolidar Precio Base"
        Me.chbConsolidarPrecioBase.UseVisualStyleBackColor = True
        Me.chbConsolidarPrecioBase.Visible = False
        '
        'Todos
        '
        Me.Todos.AutoSize = True
        Me.Todos.Location = New System.Drawing.Point(715, 42)
        Me.Todos.Name = "Todos"
        Me.Todos.Size = New System.Drawing.Size(55, 17)
        Me.Todos.TabIndex = 1000000057
        Me.Todos.Text = "Todos"
        Me.Todos.UseVisualStyleBackColor = True
        '
        'rbDesh
        '
        Me.rbDesh.AutoSize = True
        Me.rbDesh.Location = New System.Drawing.Point(615, 43)
        Me.rbDesh.Name = "rbDesh"
        Me.rbDesh.Size = New System.Drawing.Size(94, 17)
        Me.rbDesh.TabIndex = 1000000056
        Me.rbDesh.Text = "Deshabilitados"
        Me.rbDesh.UseVisualStyleBackColor = True
        '
        'rbHab
        '
        Me.rbHab.AutoSize = True
        Me.rbHab.Checked = True
        Me.rbHab.Location = New System.Drawing.Point(523, 42)
        Me.rbHab.Name = "rbHab"
        Me.rbHab.Size = New System.Drawing.Size(77, 17)
        Me.rbHab.TabIndex = 1000000055
        Me.rbHab.TabStop = True
        Me.rbHab.Text = "Habilitados"
        Me.rbHab.UseVisualStyleBackColor = True
        '
        'cboTipoPedidosYa
        '
        Me.cboTipoPedidosYa.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTipoPedidosYa.FormattingEnabled = True
        Me.cboTipoPedidosYa.Items.AddRange(New Object() {"PRODUCTION", "API"})
        Me.cboTipoPedidosYa.Location = New System.Drawing.Point(122, 273)
        Me.cboTipoPedidosYa.Name = "cboTipoPedidosYa"
        Me.cboTipoPedidosYa.Size = New System.Drawing.Size(205, 21)
        Me.cboTipoPedidosYa.TabIndex = 1000000058
        Me.cboTipoPedidosYa.Visible = False
        '
        'lblTipoPedidosYa
        '
        Me.lblTipoPedidosYa.AutoSize = True
        Me.lblTipoPedidosYa.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTipoPedidosYa.Location = New System.Drawing.Point(27, 276)
        Me.lblTipoPedidosYa.Name = "lblTipoPedidosYa"
        Me.lblTipoPedidosYa.Size = New System.Drawing.Size(91, 15)
        Me.lblTipoPedidosYa.TabIndex = 1000000059
        Me.lblTipoPedidosYa.Text = "Ambiente PeYa"
        Me.lblTipoPedidosYa.Visible = False
        '
        'frmEntTipoEnvios
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(964, 356)
        Me.Controls.Add(Me.lblTipoPedidosYa)
        Me.Controls.Add(Me.cboTipoPedidosYa)
        Me.Controls.Add(Me.Todos)
        Me.Controls.Add(Me.rbDesh)
        Me.Controls.Add(Me.rbHab)
        Me.Controls.Add(Me.chbConsolidarPrecioBase)
        Me.Controls.Add(Me.chbConsolidarSuc)
        Me.Controls.Add(Me.dgvProds)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.chbDeliveryExterno)
        Me.Controls.Add(Me.butComparar)
        Me.Controls.Add(Me.butExportarCSV)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cboCuponesCuenta)
        Me.Controls.Add(Me.cboTarjetaCuenta)
        Me.Controls.Add(Me.chbActivo)
        Me.Controls.Add(Me.lblUsuario)
        Me.Controls.Add(Me.OrdenCuadroDeTexto)
        Me.Controls.Add(Me.lblNombre)
        Me.Controls.Add(Me.txtNombre)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frmEntTipoEnvios"
        Me.Controls.SetChildIndex(Me.txtNombre, 0)
        Me.Controls.SetChildIndex(Me.lblNombre, 0)
        Me.Controls.SetChildIndex(Me.OrdenCuadroDeTexto, 0)
        Me.Controls.SetChildIndex(Me.lblUsuario, 0)
        Me.Controls.SetChildIndex(Me.chbActivo, 0)
        Me.Controls.SetChildIndex(Me.cboTarjetaCuenta, 0)
        Me.Controls.SetChildIndex(Me.cboCuponesCuenta, 0)
        Me.Controls.SetChildIndex(Me.Label1, 0)
        Me.Controls.SetChildIndex(Me.Label2, 0)
        Me.Controls.SetChildIndex(Me.butExportarCSV, 0)
        Me.Controls.SetChildIndex(Me.butComparar, 0)
        Me.Controls.SetChildIndex(Me.chbDeliveryExterno, 0)
        Me.Controls.SetChildIndex(Me.Label3, 0)
        Me.Controls.SetChildIndex(Me.Button1, 0)
        Me.Controls.SetChildIndex(Me.dgvProds, 0)
        Me.Controls.SetChildIndex(Me.txtTodoCorrecto, 0)
        Me.Controls.SetChildIndex(Me.chbConsolidarSuc, 0)
        Me.Controls.SetChildIndex(Me.chbConsolidarPrecioBase, 0)
        Me.Controls.SetChildIndex(Me.rbHab, 0)
        Me.Controls.SetChildIndex(Me.rbDesh, 0)
        Me.Controls.SetChildIndex(Me.Todos, 0)
        Me.Controls.SetChildIndex(Me.cboTipoPedidosYa, 0)
        Me.Controls.SetChildIndex(Me.lblTipoPedidosYa, 0)
        CType(Me.dgvProds, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lblNombre As Label
    Friend WithEvents txtNombre As CuadroDeTexto
    Friend WithEvents lblUsuario As Label
    Friend WithEvents OrdenCuadroDeTexto As CuadroDeTexto
    Friend WithEvents chbActivo As CheckBox
    Friend WithEvents cboTarjetaCuenta As ComboSYBEMEX
    Friend WithEvents cboCuponesCuenta As ComboSYBEMEX
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents chbDeliveryExterno As CheckBox
    Friend WithEvents Label3 As Label
    Friend WithEvents Button1 As Button
    Friend WithEvents dgvProds As DataGridView
    Friend WithEvents butExportarCSV As Button
    Friend WithEvents butComparar As Button
    Friend WithEvents chbConsolidarSuc As CheckBox
    Friend WithEvents chbConsolidarPrecioBase As CheckBox
    Friend WithEvents Todos As RadioButton
    Friend WithEvents rbDesh As RadioButton
    Friend WithEvents rbHab As RadioButton
    Friend WithEvents cboTipoPedidosYa As ComboSYBEMEX
    Friend WithEvents lblTipoPedidosYa As Label
End Class
