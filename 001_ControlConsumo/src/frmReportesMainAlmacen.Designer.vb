<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmReportesMainAlmacen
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
        Me.butStockMin = New System.Windows.Forms.Button()
        Me.butRecetas = New System.Windows.Forms.Button()
        Me.butReporteComprasXproductos = New System.Windows.Forms.Button()
        Me.butReporteProveedoresDeudas = New System.Windows.Forms.Button()
        Me.butReporteProductosMasComprados = New System.Windows.Forms.Button()
        Me.butReporteCompras = New System.Windows.Forms.Button()
        Me.butMovimientoProds = New System.Windows.Forms.Button()
        Me.butProduccion = New System.Windows.Forms.Button()
        Me.butTraspasos = New System.Windows.Forms.Button()
        Me.butInventarioValorizado = New System.Windows.Forms.Button()
        Me.butProductosUsos = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'butStockMin
        '
        Me.butStockMin.Location = New System.Drawing.Point(189, 30)
        Me.butStockMin.Name = "butStockMin"
        Me.butStockMin.Size = New System.Drawing.Size(106, 46)
        Me.butStockMin.TabIndex = 29
        Me.butStockMin.Text = "Stock Minimo"
        Me.butStockMin.UseVisualStyleBackColor = True
        '
        'butRecetas
        '
        Me.butRecetas.Location = New System.Drawing.Point(53, 30)
        Me.butRecetas.Name = "butRecetas"
        Me.butRecetas.Size = New System.Drawing.Size(106, 46)
        Me.butRecetas.TabIndex = 28
        Me.butRecetas.Text = "Recetas"
        Me.butRecetas.UseVisualStyleBackColor = True
        '
        'butReporteComprasXproductos
        '
        Me.butReporteComprasXproductos.Location = New System.Drawing.Point(53, 209)
        Me.butReporteComprasXproductos.Name = "butReporteComprasXproductos"
        Me.butReporteComprasXproductos.Size = New System.Drawing.Size(106, 46)
        Me.butReporteComprasXproductos.TabIndex = 27
        Me.butReporteComprasXproductos.Text = "Compras x productos"
        Me.butReporteComprasXproductos.UseVisualStyleBackColor = True
        '
        'butReporteProveedoresDeudas
        '
        Me.butReporteProveedoresDeudas.Location = New System.Drawing.Point(53, 269)
        Me.butReporteProveedoresDeudas.Name = "butReporteProveedoresDeudas"
        Me.butReporteProveedoresDeudas.Size = New System.Drawing.Size(106, 46)
        Me.butReporteProveedoresDeudas.TabIndex = 26
        Me.butReporteProveedoresDeudas.Text = "Proveedores  Deudas y Pagos"
        Me.butReporteProveedoresDeudas.UseVisualStyleBackColor = True
        '
        'butReporteProductosMasComprados
        '
        Me.butReporteProductosMasComprados.Location = New System.Drawing.Point(53, 149)
        Me.butReporteProductosMasComprados.Name = "butReporteProductosMasComprados"
        Me.butReporteProductosMasComprados.Size = New System.Drawing.Size(106, 46)
        Me.butReporteProductosMasComprados.TabIndex = 25
        Me.butReporteProductosMasComprados.Text = "Productos comprados"
        Me.butReporteProductosMasComprados.UseVisualStyleBackColor = True
        '
        'butReporteCompras
        '
        Me.butReporteCompras.Location = New System.Drawing.Point(53, 89)
        Me.butReporteCompras.Name = "butReporteCompras"
        Me.butReporteCompras.Size = New System.Drawing.Size(106, 46)
        Me.butReporteCompras.TabIndex = 24
        Me.butReporteCompras.Text = "Compras"
        Me.butReporteCompras.UseVisualStyleBackColor = True
        '
        'butMovimientoProds
        '
        Me.butMovimientoProds.Location = New System.Drawing.Point(189, 92)
        Me.butMovimientoProds.Name = "butMovimientoProds"
        Me.butMovimientoProds.Size = New System.Drawing.Size(106, 46)
        Me.butMovimientoProds.TabIndex = 31
        Me.butMovimientoProds.Text = "Movimientos de Productos"
        Me.butMovimientoProds.UseVisualStyleBackColor = True
        '
        'butProduccion
        '
        Me.butProduccion.Location = New System.Drawing.Point(189, 207)
        Me.butProduccion.Name = "butProduccion"
        Me.butProduccion.Size = New System.Drawing.Size(106, 46)
        Me.butProduccion.TabIndex = 41
        Me.butProduccion.Text = "Produccion"
        Me.butProduccion.UseVisualStyleBackColor = True
        '
        'butTraspasos
        '
        Me.butTraspasos.Location = New System.Drawing.Point(189, 149)
        Me.butTraspasos.Name = "butTraspasos"
        Me.butTraspasos.Size = New System.Drawing.Size(106, 46)
        Me.butTraspasos.TabIndex = 40
        Me.butTraspasos.Text = "Traspasos"
        Me.butTraspasos.UseVisualStyleBackColor = True
        '
        'butInventarioValorizado
        '
        Me.butInventarioValorizado.Location = New System.Drawing.Point(189, 269)
        Me.butInventarioValorizado.Name = "butInventarioValorizado"
        Me.butInventarioValorizado.Size = New System.Drawing.Size(106, 46)
        Me.butInventarioValorizado.TabIndex = 42
        Me.butInventarioValorizado.Text = "Inventario Valorizado"
        Me.butInventarioValorizado.UseVisualStyleBackColor = True
        '
        'butProductosUsos
        '
        Me.butProductosUsos.Location = New System.Drawing.Point(53, 328)
        Me.butProductosUsos.Name = "butProductosUsos"
        Me.butProductosUsos.Size = New System.Drawing.Size(106, 46)
        Me.butProductosUsos.TabIndex = 43
        Me.butProductosUsos.Text = "Productos Usos"
        Me.butProductosUsos.UseVisualStyleBackColor = True
        '
        'frmReportesMainAlmacen
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(347, 392)
        Me.Controls.Add(Me.butProductosUsos)
        Me.Controls.Add(Me.butInventarioValorizado)
        Me.Controls.Add(Me.butProduccion)
        Me.Controls.Add(Me.butTraspasos)
        Me.Controls.Add(Me.butMovimientoProds)
        Me.Controls.Add(Me.butStockMin)
        Me.Controls.Add(Me.butRecetas)
        Me.Controls.Add(Me.butReporteComprasXproductos)
        Me.Controls.Add(Me.butReporteProveedoresDeudas)
        Me.Controls.Add(Me.butReporteProductosMasComprados)
        Me.Controls.Add(Me.butReporteCompras)
        Me.Name = "frmReportesMainAlmacen"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Reportes"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents butStockMin As System.Windows.Forms.Button
    Friend WithEvents butRecetas As System.Windows.Forms.Button
    Friend WithEvents butReporteComprasXproductos As System.Windows.Forms.Button
    Friend WithEvents butReporteProveedoresDeudas As System.Windows.Forms.Button
    Friend WithEvents butReporteProductosMasComprados As System.Windows.Forms.Button
    Friend WithEvents butReporteCompras As System.Windows.Forms.Button
    Friend WithEvents butMovimientoProds As System.Windows.Forms.Button
    Friend WithEvents butProduccion As System.Windows.Forms.Button
    Friend WithEvents butTraspasos As System.Windows.Forms.Button
    Friend WithEvents butInventarioValorizado As System.Windows.Forms.Button
    Friend WithEvents butProductosUsos As System.Windows.Forms.Button
End Class
