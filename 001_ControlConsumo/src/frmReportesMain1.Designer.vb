<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmReportesMain1
    Inherits Syncfusion.Windows.Forms.MetroForm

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
        Me.components = New System.ComponentModel.Container()
        Me.butVentas = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.butDeudasClientes = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.butVentasDetalles = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.butReporteComprasXproductos = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.butReporteProveedoresDeudas = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.butReporteProductosMasComprados = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.butReporteCompras = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.butGastos = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.butCobranzas = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.butRecetas = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.butFacturasVentas = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.butProduccion = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.butVentasPErsonal = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.butResumenCaja = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.butResumenTurno = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.butStockMinMax = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.butEntradasDiarias = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.butGraficos = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.butProductosUsos = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.butReportePorHoras = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.butVentasProveedor = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.butVentasComision = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.butMovimientosProd = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.butCustom = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.butInventarioValorizado = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.ButCumpleañeros = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.butParaLlevar = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.butBitacora = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.butfactuasGasstos = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.butMovimientosDinero = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.butTraspasos = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.butProduccciones = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.butGESAsubway = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.ButConsumoClientes = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.butAjustes = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.chbConsolidarSuc = New System.Windows.Forms.CheckBox()
        Me.butPreProcesamiento = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.pbMain = New System.Windows.Forms.PictureBox()
        CType(Me.pbMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'butVentas
        '
        Me.butVentas.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Metro
        Me.butVentas.BeforeTouchSize = New System.Drawing.Size(106, 46)
        Me.butVentas.Location = New System.Drawing.Point(47, 27)
        Me.butVentas.Name = "butVentas"
        Me.butVentas.Office2010ColorScheme = Syncfusion.Windows.Forms.Office2010Theme.Black
        Me.butVentas.Size = New System.Drawing.Size(106, 46)
        Me.butVentas.TabIndex = 0
        Me.butVentas.Text = "Ventas"
        Me.butVentas.ThemeName = "Office2010"
        Me.butVentas.UseVisualStyle = True
        Me.butVentas.UseVisualStyleBackColor = True
        '
        'butDeudasClientes
        '
        Me.butDeudasClientes.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Metro
        Me.butDeudasClientes.BeforeTouchSize = New System.Drawing.Size(106, 46)
        Me.butDeudasClientes.Location = New System.Drawing.Point(185, 85)
        Me.butDeudasClientes.Name = "butDeudasClientes"
        Me.butDeudasClientes.Office2010ColorScheme = Syncfusion.Windows.Forms.Office2010Theme.Black
        Me.butDeudasClientes.Size = New System.Drawing.Size(106, 46)
        Me.butDeudasClientes.TabIndex = 1
        Me.butDeudasClientes.Text = "Deudas Clientes"
        Me.butDeudasClientes.ThemeName = "Office2010"
        Me.butDeudasClientes.UseVisualStyle = True
        Me.butDeudasClientes.UseVisualStyleBackColor = True
        '
        'butVentasDetalles
        '
        Me.butVentasDetalles.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Metro
        Me.butVentasDetalles.BeforeTouchSize = New System.Drawing.Size(106, 46)
        Me.butVentasDetalles.Location = New System.Drawing.Point(47, 85)
        Me.butVentasDetalles.Name = "butVentasDetalles"
        Me.butVentasDetalles.Office2010ColorScheme = Syncfusion.Windows.Forms.Office2010Theme.Black
        Me.butVentasDetalles.Size = New System.Drawing.Size(106, 46)
        Me.butVentasDetalles.TabIndex = 2
        Me.butVentasDetalles.Text = "Ventas Detalle"
        Me.butVentasDetalles.ThemeName = "Office2010"
        Me.butVentasDetalles.UseVisualStyle = True
        Me.butVentasDetalles.UseVisualStyleBackColor = True
        '
        'butReporteComprasXproductos
        '
        Me.butReporteComprasXproductos.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Metro
        Me.butReporteComprasXproductos.BeforeTouchSize = New System.Drawing.Size(106, 46)
        Me.butReporteComprasXproductos.Location = New System.Drawing.Point(323, 202)
        Me.butReporteComprasXproductos.Name = "butReporteComprasXproductos"
        Me.butReporteComprasXproductos.Office2010ColorScheme = Syncfusion.Windows.Forms.Office2010Theme.Black
        Me.butReporteComprasXproductos.Size = New System.Drawing.Size(106, 46)
        Me.butReporteComprasXproductos.TabIndex = 8
        Me.butReporteComprasXproductos.Text = "Compras x productos"
        Me.butReporteComprasXproductos.ThemeName = "Office2010"
        Me.butReporteComprasXproductos.UseVisualStyle = True
        Me.butReporteComprasXproductos.UseVisualStyleBackColor = True
        '
        'butReporteProveedoresDeudas
        '
        Me.butReporteProveedoresDeudas.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Metro
        Me.butReporteProveedoresDeudas.BeforeTouchSize = New System.Drawing.Size(106, 46)
        Me.butReporteProveedoresDeudas.Location = New System.Drawing.Point(323, 261)
        Me.butReporteProveedoresDeudas.Name = "butReporteProveedoresDeudas"
        Me.butReporteProveedoresDeudas.Office2010ColorScheme = Syncfusion.Windows.Forms.Office2010Theme.Black
        Me.butReporteProveedoresDeudas.Size = New System.Drawing.Size(106, 46)
        Me.butReporteProveedoresDeudas.TabIndex = 7
        Me.butReporteProveedoresDeudas.Text = "Compras Deudas y Pagos x Proveedor"
        Me.butReporteProveedoresDeudas.ThemeName = "Office2010"
        Me.butReporteProveedoresDeudas.UseVisualStyle = True
        Me.butReporteProveedoresDeudas.UseVisualStyleBackColor = True
        '
        'butReporteProductosMasComprados
        '
        Me.butReporteProductosMasComprados.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Metro
        Me.butReporteProductosMasComprados.BeforeTouchSize = New System.Drawing.Size(106, 46)
        Me.butReporteProductosMasComprados.Location = New System.Drawing.Point(323, 143)
        Me.butReporteProductosMasComprados.Name = "butReporteProductosMasComprados"
        Me.butReporteProductosMasComprados.Office2010ColorScheme = Syncfusion.Windows.Forms.Office2010Theme.Black
        Me.butReporteProductosMasComprados.Size = New System.Drawing.Size(106, 46)
        Me.butReporteProductosMasComprados.TabIndex = 6
        Me.butReporteProductosMasComprados.Text = "Productos comprados"
        Me.butReporteProductosMasComprados.ThemeName = "Office2010"
        Me.butReporteProductosMasComprados.UseVisualStyle = True
        Me.butReporteProductosMasComprados.UseVisualStyleBackColor = True
        '
        'butReporteCompras
        '
        Me.butReporteCompras.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Metro
        Me.butReporteCompras.BeforeTouchSize = New System.Drawing.Size(106, 46)
        Me.butReporteCompras.Location = New System.Drawing.Point(323, 85)
        Me.butReporteCompras.Name = "butReporteCompras"
        Me.butReporteCompras.Office2010ColorScheme = Syncfusion.Windows.Forms.Office2010Theme.Black
        Me.butReporteCompras.Size = New System.Drawing.Size(106, 46)
        Me.butReporteCompras.TabIndex = 5
        Me.butReporteCompras.Text = "Compras"
        Me.butReporteCompras.ThemeName = "Office2010"
        Me.butReporteCompras.UseVisualStyle = True
        Me.butReporteCompras.UseVisualStyleBackColor = True
        '
        'butGastos
        '
        Me.butGastos.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Metro
        Me.butGastos.BeforeTouchSize = New System.Drawing.Size(106, 46)
        Me.butGastos.Location = New System.Drawing.Point(185, 143)
        Me.butGastos.Name = "butGastos"
        Me.butGastos.Office2010ColorScheme = Syncfusion.Windows.Forms.Office2010Theme.Black
        Me.butGastos.Size = New System.Drawing.Size(106, 46)
        Me.butGastos.TabIndex = 9
        Me.butGastos.Text = "Gastos"
        Me.butGastos.ThemeName = "Office2010"
        Me.butGastos.UseVisualStyle = True
        Me.butGastos.UseVisualStyleBackColor = True
        '
        'butCobranzas
        '
        Me.butCobranzas.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Metro
        Me.butCobranzas.BeforeTouchSize = New System.Drawing.Size(106, 46)
        Me.butCobranzas.Location = New System.Drawing.Point(185, 27)
        Me.butCobranzas.Name = "butCobranzas"
        Me.butCobranzas.Office2010ColorScheme = Syncfusion.Windows.Forms.Office2010Theme.Black
        Me.butCobranzas.Size = New System.Drawing.Size(106, 46)
        Me.butCobranzas.TabIndex = 16
        Me.butCobranzas.Text = "Cobranzas"
        Me.butCobranzas.ThemeName = "Office2010"
        Me.butCobranzas.UseVisualStyle = True
        Me.butCobranzas.UseVisualStyleBackColor = True
        '
        'butRecetas
        '
        Me.butRecetas.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Metro
        Me.butRecetas.BeforeTouchSize = New System.Drawing.Size(106, 46)
        Me.butRecetas.Location = New System.Drawing.Point(323, 27)
        Me.butRecetas.Name = "butRecetas"
        Me.butRecetas.Office2010ColorScheme = Syncfusion.Windows.Forms.Office2010Theme.Black
        Me.butRecetas.Size = New System.Drawing.Size(106, 46)
        Me.butRecetas.TabIndex = 17
        Me.butRecetas.Text = "Recetas"
        Me.butRecetas.ThemeName = "Office2010"
        Me.butRecetas.UseVisualStyle = True
        Me.butRecetas.UseVisualStyleBackColor = True
        '
        'butFacturasVentas
        '
        Me.butFacturasVentas.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Metro
        Me.butFacturasVentas.BeforeTouchSize = New System.Drawing.Size(106, 46)
        Me.butFacturasVentas.Location = New System.Drawing.Point(47, 321)
        Me.butFacturasVentas.Name = "butFacturasVentas"
        Me.butFacturasVentas.Office2010ColorScheme = Syncfusion.Windows.Forms.Office2010Theme.Black
        Me.butFacturasVentas.Size = New System.Drawing.Size(106, 46)
        Me.butFacturasVentas.TabIndex = 18
        Me.butFacturasVentas.Text = "Facturas Ventas"
        Me.butFacturasVentas.ThemeName = "Office2010"
        Me.butFacturasVentas.UseVisualStyle = True
        Me.butFacturasVentas.UseVisualStyleBackColor = True
        '
        'butProduccion
        '
        Me.butProduccion.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Metro
        Me.butProduccion.BeforeTouchSize = New System.Drawing.Size(106, 46)
        Me.butProduccion.Location = New System.Drawing.Point(461, 27)
        Me.butProduccion.Name = "butProduccion"
        Me.butProduccion.Office2010ColorScheme = Syncfusion.Windows.Forms.Office2010Theme.Black
        Me.butProduccion.Size = New System.Drawing.Size(106, 46)
        Me.butProduccion.TabIndex = 19
        Me.butProduccion.Text = "Produccion y Ventas"
        Me.butProduccion.ThemeName = "Office2010"
        Me.butProduccion.UseVisualStyle = True
        Me.butProduccion.UseVisualStyleBackColor = True
        '
        'butVentasPErsonal
        '
        Me.butVentasPErsonal.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Metro
        Me.butVentasPErsonal.BeforeTouchSize = New System.Drawing.Size(106, 46)
        Me.butVentasPErsonal.Location = New System.Drawing.Point(47, 143)
        Me.butVentasPErsonal.Name = "butVentasPErsonal"
        Me.butVentasPErsonal.Office2010ColorScheme = Syncfusion.Windows.Forms.Office2010Theme.Black
        Me.butVentasPErsonal.Size = New System.Drawing.Size(106, 46)
        Me.butVentasPErsonal.TabIndex = 20
        Me.butVentasPErsonal.Text = "Ventas por Personal"
        Me.butVentasPErsonal.ThemeName = "Office2010"
        Me.butVentasPErsonal.UseVisualStyle = True
        Me.butVentasPErsonal.UseVisualStyleBackColor = True
        '
        'butResumenCaja
        '
        Me.butResumenCaja.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Metro
        Me.butResumenCaja.BeforeTouchSize = New System.Drawing.Size(106, 46)
        Me.butResumenCaja.Location = New System.Drawing.Point(47, 202)
        Me.butResumenCaja.Name = "butResumenCaja"
        Me.butResumenCaja.Office2010ColorScheme = Syncfusion.Windows.Forms.Office2010Theme.Black
        Me.butResumenCaja.Size = New System.Drawing.Size(106, 46)
        Me.butResumenCaja.TabIndex = 21
        Me.butResumenCaja.Text = "Resumen de Caja"
        Me.butResumenCaja.ThemeName = "Office2010"
        Me.butResumenCaja.UseVisualStyle = True
        Me.butResumenCaja.UseVisualStyleBackColor = True
        '
        'butResumenTurno
        '
        Me.butResumenTurno.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Metro
        Me.butResumenTurno.BeforeTouchSize = New System.Drawing.Size(106, 46)
        Me.butResumenTurno.Location = New System.Drawing.Point(47, 261)
        Me.butResumenTurno.Name = "butResumenTurno"
        Me.butResumenTurno.Office2010ColorScheme = Syncfusion.Windows.Forms.Office2010Theme.Black
        Me.butResumenTurno.Size = New System.Drawing.Size(106, 46)
        Me.butResumenTurno.TabIndex = 22
        Me.butResumenTurno.Text = "Turnos"
        Me.butResumenTurno.ThemeName = "Office2010"
        Me.butResumenTurno.UseVisualStyle = True
        Me.butResumenTurno.UseVisualStyleBackColor = True
        '
        'butStockMinMax
        '
        Me.butStockMinMax.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Metro
        Me.butStockMinMax.BeforeTouchSize = New System.Drawing.Size(106, 46)
        Me.butStockMinMax.Location = New System.Drawing.Point(185, 202)
        Me.butStockMinMax.Name = "butStockMinMax"
        Me.butStockMinMax.Office2010ColorScheme = Syncfusion.Windows.Forms.Office2010Theme.Black
        Me.butStockMinMax.Size = New System.Drawing.Size(106, 46)
        Me.butStockMinMax.TabIndex = 23
        Me.butStockMinMax.Text = "Stock Min / Max"
        Me.butStockMinMax.ThemeName = "Office2010"
        Me.butStockMinMax.UseVisualStyle = True
        Me.butStockMinMax.UseVisualStyleBackColor = True
        '
        'butEntradasDiarias
        '
        Me.butEntradasDiarias.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Metro
        Me.butEntradasDiarias.BeforeTouchSize = New System.Drawing.Size(106, 46)
        Me.butEntradasDiarias.Location = New System.Drawing.Point(461, 85)
        Me.butEntradasDiarias.Name = "butEntradasDiarias"
        Me.butEntradasDiarias.Office2010ColorScheme = Syncfusion.Windows.Forms.Office2010Theme.Black
        Me.butEntradasDiarias.Size = New System.Drawing.Size(106, 46)
        Me.butEntradasDiarias.TabIndex = 24
        Me.butEntradasDiarias.Text = "Entradas Diarias"
        Me.butEntradasDiarias.ThemeName = "Office2010"
        Me.butEntradasDiarias.UseVisualStyle = True
        Me.butEntradasDiarias.UseVisualStyleBackColor = True
        '
        'butGraficos
        '
        Me.butGraficos.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Metro
        Me.butGraficos.BeforeTouchSize = New System.Drawing.Size(106, 46)
        Me.butGraficos.Location = New System.Drawing.Point(461, 143)
        Me.butGraficos.Name = "butGraficos"
        Me.butGraficos.Office2010ColorScheme = Syncfusion.Windows.Forms.Office2010Theme.Black
        Me.butGraficos.Size = New System.Drawing.Size(106, 46)
        Me.butGraficos.TabIndex = 25
        Me.butGraficos.Text = "Graficos"
        Me.butGraficos.ThemeName = "Office2010"
        Me.butGraficos.UseVisualStyle = True
        Me.butGraficos.UseVisualStyleBackColor = True
        '
        'butProductosUsos
        '
        Me.butProductosUsos.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Metro
        Me.butProductosUsos.BeforeTouchSize = New System.Drawing.Size(106, 46)
        Me.butProductosUsos.Location = New System.Drawing.Point(598, 263)
        Me.butProductosUsos.Name = "butProductosUsos"
        Me.butProductosUsos.Office2010ColorScheme = Syncfusion.Windows.Forms.Office2010Theme.Black
        Me.butProductosUsos.Size = New System.Drawing.Size(106, 46)
        Me.butProductosUsos.TabIndex = 26
        Me.butProductosUsos.Text = "Productos Usos"
        Me.butProductosUsos.ThemeName = "Office2010"
        Me.butProductosUsos.UseVisualStyle = True
        Me.butProductosUsos.UseVisualStyleBackColor = True
        '
        'butReportePorHoras
        '
        Me.butReportePorHoras.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Metro
        Me.butReportePorHoras.BeforeTouchSize = New System.Drawing.Size(106, 46)
        Me.butReportePorHoras.Location = New System.Drawing.Point(461, 203)
        Me.butReportePorHoras.Name = "butReportePorHoras"
        Me.butReportePorHoras.Office2010ColorScheme = Syncfusion.Windows.Forms.Office2010Theme.Black
        Me.butReportePorHoras.Size = New System.Drawing.Size(106, 46)
        Me.butReportePorHoras.TabIndex = 27
        Me.butReportePorHoras.Text = "Por Horas"
        Me.butReportePorHoras.ThemeName = "Office2010"
        Me.butReportePorHoras.UseVisualStyle = True
        Me.butReportePorHoras.UseVisualStyleBackColor = True
        '
        'butVentasProveedor
        '
        Me.butVentasProveedor.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Metro
        Me.butVentasProveedor.BeforeTouchSize = New System.Drawing.Size(106, 46)
        Me.butVentasProveedor.Location = New System.Drawing.Point(461, 379)
        Me.butVentasProveedor.Name = "butVentasProveedor"
        Me.butVentasProveedor.Office2010ColorScheme = Syncfusion.Windows.Forms.Office2010Theme.Black
        Me.butVentasProveedor.Size = New System.Drawing.Size(106, 46)
        Me.butVentasProveedor.TabIndex = 28
        Me.butVentasProveedor.Text = "Ventas por Proveedor"
        Me.butVentasProveedor.ThemeName = "Office2010"
        Me.butVentasProveedor.UseVisualStyle = True
        Me.butVentasProveedor.UseVisualStyleBackColor = True
        Me.butVentasProveedor.Visible = False
        '
        'butVentasComision
        '
        Me.butVentasComision.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Metro
        Me.butVentasComision.BeforeTouchSize = New System.Drawing.Size(106, 46)
        Me.butVentasComision.Location = New System.Drawing.Point(598, 379)
        Me.butVentasComision.Name = "butVentasComision"
        Me.butVentasComision.Office2010ColorScheme = Syncfusion.Windows.Forms.Office2010Theme.Black
        Me.butVentasComision.Size = New System.Drawing.Size(106, 46)
        Me.butVentasComision.TabIndex = 29
        Me.butVentasComision.Text = "Ventas Comision"
        Me.butVentasComision.ThemeName = "Office2010"
        Me.butVentasComision.UseVisualStyle = True
        Me.butVentasComision.UseVisualStyleBackColor = True
        '
        'butMovimientosProd
        '
        Me.butMovimientosProd.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Metro
        Me.butMovimientosProd.BeforeTouchSize = New System.Drawing.Size(106, 46)
        Me.butMovimientosProd.Location = New System.Drawing.Point(323, 321)
        Me.butMovimientosProd.Name = "butMovimientosProd"
        Me.butMovimientosProd.Office2010ColorScheme = Syncfusion.Windows.Forms.Office2010Theme.Black
        Me.butMovimientosProd.Size = New System.Drawing.Size(106, 46)
        Me.butMovimientosProd.TabIndex = 30
        Me.butMovimientosProd.Text = "Movimientos de Productos"
        Me.butMovimientosProd.ThemeName = "Office2010"
        Me.butMovimientosProd.UseVisualStyle = True
        Me.butMovimientosProd.UseVisualStyleBackColor = True
        '
        'butCustom
        '
        Me.butCustom.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Metro
        Me.butCustom.BeforeTouchSize = New System.Drawing.Size(106, 46)
        Me.butCustom.Location = New System.Drawing.Point(461, 263)
        Me.butCustom.Name = "butCustom"
        Me.butCustom.Office2010ColorScheme = Syncfusion.Windows.Forms.Office2010Theme.Black
        Me.butCustom.Size = New System.Drawing.Size(106, 46)
        Me.butCustom.TabIndex = 31
        Me.butCustom.Text = "Custom"
        Me.butCustom.ThemeName = "Office2010"
        Me.butCustom.UseVisualStyle = True
        Me.butCustom.UseVisualStyleBackColor = True
        '
        'butInventarioValorizado
        '
        Me.butInventarioValorizado.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Metro
        Me.butInventarioValorizado.BeforeTouchSize = New System.Drawing.Size(106, 46)
        Me.butInventarioValorizado.Location = New System.Drawing.Point(185, 261)
        Me.butInventarioValorizado.Name = "butInventarioValorizado"
        Me.butInventarioValorizado.Office2010ColorScheme = Syncfusion.Windows.Forms.Office2010Theme.Black
        Me.butInventarioValorizado.Size = New System.Drawing.Size(106, 46)
        Me.butInventarioValorizado.TabIndex = 32
        Me.butInventarioValorizado.Text = "Inventario Valorizado"
        Me.butInventarioValorizado.ThemeName = "Office2010"
        Me.butInventarioValorizado.UseVisualStyle = True
        Me.butInventarioValorizado.UseVisualStyleBackColor = True
        '
        'ButCumpleañeros
        '
        Me.ButCumpleañeros.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Metro
        Me.ButCumpleañeros.BeforeTouchSize = New System.Drawing.Size(106, 46)
        Me.ButCumpleañeros.Location = New System.Drawing.Point(185, 379)
        Me.ButCumpleañeros.Name = "ButCumpleañeros"
        Me.ButCumpleañeros.Office2010ColorScheme = Syncfusion.Windows.Forms.Office2010Theme.Black
        Me.ButCumpleañeros.Size = New System.Drawing.Size(106, 46)
        Me.ButCumpleañeros.TabIndex = 33
        Me.ButCumpleañeros.Text = "Cumpleañeros"
        Me.ButCumpleañeros.ThemeName = "Office2010"
        Me.ButCumpleañeros.UseVisualStyle = True
        Me.ButCumpleañeros.UseVisualStyleBackColor = True
        '
        'butParaLlevar
        '
        Me.butParaLlevar.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Metro
        Me.butParaLlevar.BeforeTouchSize = New System.Drawing.Size(106, 46)
        Me.butParaLlevar.Location = New System.Drawing.Point(323, 379)
        Me.butParaLlevar.Name = "butParaLlevar"
        Me.butParaLlevar.Office2010ColorScheme = Syncfusion.Windows.Forms.Office2010Theme.Black
        Me.butParaLlevar.Size = New System.Drawing.Size(106, 46)
        Me.butParaLlevar.TabIndex = 34
        Me.butParaLlevar.Text = "Para Llevar"
        Me.butParaLlevar.ThemeName = "Office2010"
        Me.butParaLlevar.UseVisualStyle = True
        Me.butParaLlevar.UseVisualStyleBackColor = True
        '
        'butBitacora
        '
        Me.butBitacora.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Metro
        Me.butBitacora.BeforeTouchSize = New System.Drawing.Size(106, 46)
        Me.butBitacora.Location = New System.Drawing.Point(461, 321)
        Me.butBitacora.Name = "butBitacora"
        Me.butBitacora.Office2010ColorScheme = Syncfusion.Windows.Forms.Office2010Theme.Black
        Me.butBitacora.Size = New System.Drawing.Size(106, 46)
        Me.butBitacora.TabIndex = 35
        Me.butBitacora.Text = "Bitacora"
        Me.butBitacora.ThemeName = "Office2010"
        Me.butBitacora.UseVisualStyle = True
        Me.butBitacora.UseVisualStyleBackColor = True
        '
        'butfactuasGasstos
        '
        Me.butfactuasGasstos.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Metro
        Me.butfactuasGasstos.BeforeTouchSize = New System.Drawing.Size(106, 46)
        Me.butfactuasGasstos.Location = New System.Drawing.Point(47, 379)
        Me.butfactuasGasstos.Name = "butfactuasGasstos"
        Me.butfactuasGasstos.Office2010ColorScheme = Syncfusion.Windows.Forms.Office2010Theme.Black
        Me.butfactuasGasstos.Size = New System.Drawing.Size(106, 46)
        Me.butfactuasGasstos.TabIndex = 36
        Me.butfactuasGasstos.Text = "Facturas Gastos"
        Me.butfactuasGasstos.ThemeName = "Office2010"
        Me.butfactuasGasstos.UseVisualStyle = True
        Me.butfactuasGasstos.UseVisualStyleBackColor = True
        '
        'butMovimientosDinero
        '
        Me.butMovimientosDinero.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Metro
        Me.butMovimientosDinero.BeforeTouchSize = New System.Drawing.Size(106, 46)
        Me.butMovimientosDinero.Location = New System.Drawing.Point(598, 27)
        Me.butMovimientosDinero.Name = "butMovimientosDinero"
        Me.butMovimientosDinero.Office2010ColorScheme = Syncfusion.Windows.Forms.Office2010Theme.Black
        Me.butMovimientosDinero.Size = New System.Drawing.Size(106, 46)
        Me.butMovimientosDinero.TabIndex = 37
        Me.butMovimientosDinero.Text = "Movimientos de Dinero"
        Me.butMovimientosDinero.ThemeName = "Office2010"
        Me.butMovimientosDinero.UseVisualStyle = True
        Me.butMovimientosDinero.UseVisualStyleBackColor = True
        '
        'butTraspasos
        '
        Me.butTraspasos.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Metro
        Me.butTraspasos.BeforeTouchSize = New System.Drawing.Size(106, 46)
        Me.butTraspasos.Location = New System.Drawing.Point(598, 86)
        Me.butTraspasos.Name = "butTraspasos"
        Me.butTraspasos.Office2010ColorScheme = Syncfusion.Windows.Forms.Office2010Theme.Black
        Me.butTraspasos.Size = New System.Drawing.Size(106, 46)
        Me.butTraspasos.TabIndex = 38
        Me.butTraspasos.Text = "Traspasos"
        Me.butTraspasos.ThemeName = "Office2010"
        Me.butTraspasos.UseVisualStyle = True
        Me.butTraspasos.UseVisualStyleBackColor = True
        '
        'butProduccciones
        '
        Me.butProduccciones.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Metro
        Me.butProduccciones.BeforeTouchSize = New System.Drawing.Size(106, 46)
        Me.butProduccciones.Location = New System.Drawing.Point(598, 203)
        Me.butProduccciones.Name = "butProduccciones"
        Me.butProduccciones.Office2010ColorScheme = Syncfusion.Windows.Forms.Office2010Theme.Black
        Me.butProduccciones.Size = New System.Drawing.Size(106, 46)
        Me.butProduccciones.TabIndex = 39
        Me.butProduccciones.Text = "Produccion"
        Me.butProduccciones.ThemeName = "Office2010"
        Me.butProduccciones.UseVisualStyle = True
        Me.butProduccciones.UseVisualStyleBackColor = True
        '
        'butGESAsubway
        '
        Me.butGESAsubway.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Metro
        Me.butGESAsubway.BeforeTouchSize = New System.Drawing.Size(106, 46)
        Me.butGESAsubway.Location = New System.Drawing.Point(598, 321)
        Me.butGESAsubway.Name = "butGESAsubway"
        Me.butGESAsubway.Office2010ColorScheme = Syncfusion.Windows.Forms.Office2010Theme.Black
        Me.butGESAsubway.Size = New System.Drawing.Size(106, 46)
        Me.butGESAsubway.TabIndex = 40
        Me.butGESAsubway.Text = "Deudas BELROVAN"
        Me.butGESAsubway.ThemeName = "Office2010"
        Me.butGESAsubway.UseVisualStyle = True
        Me.butGESAsubway.UseVisualStyleBackColor = True
        Me.butGESAsubway.Visible = False
        '
        'ButConsumoClientes
        '
        Me.ButConsumoClientes.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Metro
        Me.ButConsumoClientes.BeforeTouchSize = New System.Drawing.Size(106, 46)
        Me.ButConsumoClientes.Location = New System.Drawing.Point(185, 319)
        Me.ButConsumoClientes.Name = "ButConsumoClientes"
        Me.ButConsumoClientes.Office2010ColorScheme = Syncfusion.Windows.Forms.Office2010Theme.Black
        Me.ButConsumoClientes.Size = New System.Drawing.Size(106, 46)
        Me.ButConsumoClientes.TabIndex = 41
        Me.ButConsumoClientes.Text = "Consumo Clientes"
        Me.ButConsumoClientes.ThemeName = "Office2010"
        Me.ButConsumoClientes.UseVisualStyle = True
        Me.ButConsumoClientes.UseVisualStyleBackColor = True
        '
        'butAjustes
        '
        Me.butAjustes.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Metro
        Me.butAjustes.BeforeTouchSize = New System.Drawing.Size(106, 46)
        Me.butAjustes.Location = New System.Drawing.Point(598, 144)
        Me.butAjustes.Name = "butAjustes"
        Me.butAjustes.Office2010ColorScheme = Syncfusion.Windows.Forms.Office2010Theme.Black
        Me.butAjustes.Size = New System.Drawing.Size(106, 46)
        Me.butAjustes.TabIndex = 42
        Me.butAjustes.Text = "Ajustes"
        Me.butAjustes.ThemeName = "Office2010"
        Me.butAjustes.UseVisualStyle = True
        Me.butAjustes.UseVisualStyleBackColor = True
        '
        'chbConsolidarSuc
        '
        Me.chbConsolidarSuc.AutoSize = True
        Me.chbConsolidarSuc.Location = New System.Drawing.Point(48, 6)
        Me.chbConsolidarSuc.Name = "chbConsolidarSuc"
        Me.chbConsolidarSuc.Size = New System.Drawing.Size(130, 17)
        Me.chbConsolidarSuc.TabIndex = 43
        Me.chbConsolidarSuc.Text = "Consolidar Sucursales"
        Me.chbConsolidarSuc.UseVisualStyleBackColor = True
        '
        'butPreProcesamiento
        '
        Me.butPreProcesamiento.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Metro
        Me.butPreProcesamiento.BeforeTouchSize = New System.Drawing.Size(115, 46)
        Me.butPreProcesamiento.Location = New System.Drawing.Point(734, 27)
        Me.butPreProcesamiento.Name = "butPreProcesamiento"
        Me.butPreProcesamiento.Office2010ColorScheme = Syncfusion.Windows.Forms.Office2010Theme.Black
        Me.butPreProcesamiento.Size = New System.Drawing.Size(115, 46)
        Me.butPreProcesamiento.TabIndex = 45
        Me.butPreProcesamiento.Text = "Pre-Procesamiento"
        Me.butPreProcesamiento.ThemeName = "Office2010"
        Me.butPreProcesamiento.UseVisualStyle = True
        Me.butPreProcesamiento.UseVisualStyleBackColor = True
        '
        'pbMain
        '
        Me.pbMain.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pbMain.BackColor = System.Drawing.Color.Transparent
        Me.pbMain.BackgroundImage = My.Resources.Resources.Logo_Transparente
        Me.pbMain.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pbMain.Location = New System.Drawing.Point(813, 402)
        Me.pbMain.Name = "pbMain"
        Me.pbMain.Size = New System.Drawing.Size(50, 44)
        Me.pbMain.TabIndex = 44
        Me.pbMain.TabStop = False
        '
        'frmReportesMain1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.BorderColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.BorderThickness = 3
        Me.CaptionBarColor = System.Drawing.Color.FromArgb(CType(CType(5, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(63, Byte), Integer))
        Me.CaptionFont = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CaptionForeColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(861, 445)
        Me.Controls.Add(Me.butPreProcesamiento)
        Me.Controls.Add(Me.chbConsolidarSuc)
        Me.Controls.Add(Me.butAjustes)
        Me.Controls.Add(Me.ButConsumoClientes)
        Me.Controls.Add(Me.butGESAsubway)
        Me.Controls.Add(Me.butProduccciones)
        Me.Controls.Add(Me.butTraspasos)
        Me.Controls.Add(Me.butMovimientosDinero)
        Me.Controls.Add(Me.butfactuasGasstos)
        Me.Controls.Add(Me.butBitacora)
        Me.Controls.Add(Me.butParaLlevar)
        Me.Controls.Add(Me.ButCumpleañeros)
        Me.Controls.Add(Me.butInventarioValorizado)
        Me.Controls.Add(Me.butCustom)
        Me.Controls.Add(Me.butMovimientosProd)
        Me.Controls.Add(Me.butVentasComision)
        Me.Controls.Add(Me.butVentasProveedor)
        Me.Controls.Add(Me.butReportePorHoras)
        Me.Controls.Add(Me.butProductosUsos)
        Me.Controls.Add(Me.butGraficos)
        Me.Controls.Add(Me.butEntradasDiarias)
        Me.Controls.Add(Me.butStockMinMax)
        Me.Controls.Add(Me.butResumenTurno)
        Me.Controls.Add(Me.butResumenCaja)
        Me.Controls.Add(Me.butVentasPErsonal)
        Me.Controls.Add(Me.butProduccion)
        Me.Controls.Add(Me.butFacturasVentas)
        Me.Controls.Add(Me.butRecetas)
        Me.Controls.Add(Me.butCobranzas)
        Me.Controls.Add(Me.butGastos)
        Me.Controls.Add(Me.butReporteComprasXproductos)
        Me.Controls.Add(Me.butReporteProveedoresDeudas)
        Me.Controls.Add(Me.butReporteProductosMasComprados)
        Me.Controls.Add(Me.butReporteCompras)
        Me.Controls.Add(Me.butVentasDetalles)
        Me.Controls.Add(Me.butDeudasClientes)
        Me.Controls.Add(Me.butVentas)
        Me.Controls.Add(Me.pbMain)
        Me.Name = "frmReportesMain1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Reportes"
        CType(Me.pbMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents chbConsolidarSuc As System.Windows.Forms.CheckBox
    Friend WithEvents butVentas As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents butDeudasClientes As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents butVentasDetalles As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents butReporteComprasXproductos As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents butReporteProveedoresDeudas As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents butReporteProductosMasComprados As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents butReporteCompras As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents butGastos As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents butCobranzas As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents butRecetas As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents butFacturasVentas As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents butProduccion As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents butVentasPErsonal As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents butResumenCaja As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents butResumenTurno As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents butStockMinMax As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents butEntradasDiarias As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents butGraficos As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents butProductosUsos As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents butReportePorHoras As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents butVentasProveedor As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents butVentasComision As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents butMovimientosProd As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents butCustom As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents butInventarioValorizado As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents ButCumpleañeros As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents butParaLlevar As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents butBitacora As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents butfactuasGasstos As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents butMovimientosDinero As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents butTraspasos As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents butProduccciones As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents butGESAsubway As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents ButConsumoClientes As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents butAjustes As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents pbMain As PictureBox
    Friend WithEvents butPreProcesamiento As Syncfusion.Windows.Forms.ButtonAdv
End Class
