<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCuentasVisitas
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCuentasVisitas))
        Me.dgvGrilla = New System.Windows.Forms.DataGridView()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CambiarCajaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VerReporteXMesasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbDehacerPago = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbRegistrarPropina = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmDuplicarVenta = New System.Windows.Forms.ToolStripMenuItem()
        Me.dtpDesdeDate = New System.Windows.Forms.DateTimePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.dtpHastaDate = New System.Windows.Forms.DateTimePicker()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.chbPedidos = New System.Windows.Forms.CheckBox()
        CType(Me.dgvGrilla, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'dgvGrilla
        '
        Me.dgvGrilla.AllowUserToAddRows = False
        Me.dgvGrilla.AllowUserToDeleteRows = False
        Me.dgvGrilla.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvGrilla.ContextMenuStrip = Me.ContextMenuStrip1
        Me.dgvGrilla.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvGrilla.Location = New System.Drawing.Point(0, 39)
        Me.dgvGrilla.Name = "dgvGrilla"
        Me.dgvGrilla.ReadOnly = True
        Me.dgvGrilla.Size = New System.Drawing.Size(1008, 543)
        Me.dgvGrilla.TabIndex = 39
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CambiarCajaToolStripMenuItem, Me.VerReporteXMesasToolStripMenuItem, Me.ToolStripSeparator6, Me.tsbDehacerPago, Me.ToolStripSeparator1, Me.ToolStripSeparator7, Me.tsbRegistrarPropina, Me.ToolStripSeparator5, Me.tsmDuplicarVenta})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(211, 138)
        '
        'CambiarCajaToolStripMenuItem
        '
        Me.CambiarCajaToolStripMenuItem.Name = "CambiarCajaToolStripMenuItem"
        Me.CambiarCajaToolStripMenuItem.Size = New System.Drawing.Size(210, 22)
        Me.CambiarCajaToolStripMenuItem.Text = "Cambiar metodo de pago"
        '
        'VerReporteXMesasToolStripMenuItem
        '
        Me.VerReporteXMesasToolStripMenuItem.Name = "VerReporteXMesasToolStripMenuItem"
        Me.VerReporteXMesasToolStripMenuItem.Size = New System.Drawing.Size(210, 22)
        Me.VerReporteXMesasToolStripMenuItem.Text = "Ver reporte x mesas"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(207, 6)
        '
        'tsbDehacerPago
        '
        Me.tsbDehacerPago.Name = "tsbDehacerPago"
        Me.tsbDehacerPago.Size = New System.Drawing.Size(210, 22)
        Me.tsbDehacerPago.Text = "Deshacer pago"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(207, 6)
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(207, 6)
        '
        'tsbRegistrarPropina
        '
        Me.tsbRegistrarPropina.Name = "tsbRegistrarPropina"
        Me.tsbRegistrarPropina.Size = New System.Drawing.Size(210, 22)
        Me.tsbRegistrarPropina.Text = "Registrar propina"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(207, 6)
        '
        'tsmDuplicarVenta
        '
        Me.tsmDuplicarVenta.Name = "tsmDuplicarVenta"
        Me.tsmDuplicarVenta.Size = New System.Drawing.Size(210, 22)
        Me.tsmDuplicarVenta.Text = "Duplicar venta"
        '
        'dtpDesdeDate
        '
        Me.dtpDesdeDate.CustomFormat = "dd/MM/yyyy   HH:mm"
        Me.dtpDesdeDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpDesdeDate.Location = New System.Drawing.Point(362, 6)
        Me.dtpDesdeDate.Name = "dtpDesdeDate"
        Me.dtpDesdeDate.Size = New System.Drawing.Size(137, 22)
        Me.dtpDesdeDate.TabIndex = 44
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(508, 10)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(46, 16)
        Me.Label2.TabIndex = 43
        Me.Label2.Text = "Hasta:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(315, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(51, 16)
        Me.Label1.TabIndex = 42
        Me.Label1.Text = "Desde:"
        '
        'dtpHastaDate
        '
        Me.dtpHastaDate.CustomFormat = "dd/MM/yyyy   HH:mm"
        Me.dtpHastaDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpHastaDate.Location = New System.Drawing.Point(547, 6)
        Me.dtpHastaDate.Name = "dtpHastaDate"
        Me.dtpHastaDate.Size = New System.Drawing.Size(139, 22)
        Me.dtpHastaDate.TabIndex = 41
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(686, 2)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 45
        Me.Button1.Text = "Buscar"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'chbPedidos
        '
        Me.chbPedidos.AutoSize = True
        Me.chbPedidos.Location = New System.Drawing.Point(218, 8)
        Me.chbPedidos.Name = "chbPedidos"
        Me.chbPedidos.Size = New System.Drawing.Size(77, 20)
        Me.chbPedidos.TabIndex = 46
        Me.chbPedidos.Text = "Pedidos"
        Me.chbPedidos.UseVisualStyleBackColor = True
        '
        'frmCuentasVisitas
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(1008, 582)
        Me.Controls.Add(Me.chbPedidos)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.dtpDesdeDate)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.dtpHastaDate)
        Me.Controls.Add(Me.dgvGrilla)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.Name = "frmCuentasVisitas"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Cuentas Pedidos"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Controls.SetChildIndex(Me.dgvGrilla, 0)
        Me.Controls.SetChildIndex(Me.dtpHastaDate, 0)
        Me.Controls.SetChildIndex(Me.Label1, 0)
        Me.Controls.SetChildIndex(Me.Label2, 0)
        Me.Controls.SetChildIndex(Me.dtpDesdeDate, 0)
        Me.Controls.SetChildIndex(Me.Button1, 0)
        Me.Controls.SetChildIndex(Me.chbPedidos, 0)
        CType(Me.dgvGrilla, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dgvGrilla As System.Windows.Forms.DataGridView
    Friend WithEvents dtpDesdeDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents dtpHastaDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents chbPedidos As System.Windows.Forms.CheckBox
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CambiarCajaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmDuplicarVenta As ToolStripMenuItem
    Friend WithEvents tsbRegistrarPropina As ToolStripMenuItem
    Friend WithEvents tsbDehacerPago As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents ToolStripSeparator5 As ToolStripSeparator
    Friend WithEvents ToolStripSeparator6 As ToolStripSeparator
    Friend WithEvents ToolStripSeparator7 As ToolStripSeparator
    Friend WithEvents VerReporteXMesasToolStripMenuItem As ToolStripMenuItem
End Class
