Public Class ctlDetalleProductosCompra
    Private DetalleProductoCompraID As Integer

    Public Function getDetalleProductoCompraID() As Integer
        Return DetalleProductoCompraID
    End Function
    Public Sub SetDetalleProductoCompraID(ByVal ID As Integer)
        DetalleProductoCompraID = ID
    End Sub

    ' A date whose box is unchecked is saved empty.
    Public Sub GuardarDetalleProductoCompra(ByVal PosibleFechaEntrega As Date, ByVal FechaEntrega As Date, ByVal conPosibleFecha As Boolean, ByVal conFechaEntrega As Boolean, ByVal Cantidad As Double, ByVal CostoUnitario As Double, ByVal CompraID As Integer, ByVal ProductoID As Integer, ByVal CostoBruto As Double)
        ' An unchecked date box sends DBNull, so that column is stored empty.
        Dim p As New Dictionary(Of String, Object) From {{"pf", If(conPosibleFecha, CObj(PosibleFechaEntrega), DBNull.Value)}, {"fe", If(conFechaEntrega, CObj(FechaEntrega), DBNull.Value)}, {"c", Cantidad}, {"cu", CostoUnitario}, {"co", CompraID}, {"p", ProductoID}, {"cb", CostoBruto}}
        If DetalleProductoCompraID = 0 Then
            ' Both dates pass through a timestamp cast in the SQL, whether they hold a date or
            ' DBNull.
            BD.ConsultaInsertar3("cast(@pf as timestamp), cast(@fe as timestamp), @c, @cu, @co, @p, @cb", "DetalleProductosCompra(PosibleFechaEntrega, FechaEntrega, Cantidad, CostoUnitario, CompraID, ProductoID, CostoBruto)", DetalleProductoCompraID, "", p)
        Else
            ' The ID is added only here, because the insert text has no @id.
            p.Add("id", DetalleProductoCompraID)
            BD.ConsultWithOutAlerts("update DetalleProductosCompra set PosibleFechaEntrega = cast(@pf as timestamp), FechaEntrega = cast(@fe as timestamp), Cantidad = @c, CostoUnitario = @cu, CompraID = @co, ProductoID = @p, CostoBruto = @cb where DetalleProductoCompraID = @id", p)
        End If
    End Sub
    Public Sub ActualizarCostos(ByVal CostoNeto As Double, ByVal CostoBruto As Double)
        ' Changes only the two costs of the line set through the setter. Quantity and dates stay
        ' as they are.
        BD.ConsultWithOutAlerts("update DetalleProductosCompra set CostoUnitario = @cu, CostoBruto = @cb where DetalleProductoCompraID = @id", New Dictionary(Of String, Object) From {{"cu", CostoNeto}, {"cb", CostoBruto}, {"id", DetalleProductoCompraID}})
    End Sub
    Public Sub EliminarDetalleProductoCompra()
        BD.ConsultWithOutAlerts("delete from DetalleProductosCompra where DetalleProductoCompraID = @id", New Dictionary(Of String, Object) From {{"id", DetalleProductoCompraID}})
    End Sub
    Public Function getProductoIDdeCompra() As Integer
        Dim tbl As DataTable = BD.ConsultaVer("select ProductoID from DetalleProductosCompra where DetalleProductoCompraID = @id", New Dictionary(Of String, Object) From {{"id", DetalleProductoCompraID}})
        ' 0 when the line no longer exists.
        If tbl.Rows.Count = 0 Then Return 0
        Return tbl.Rows(0)(0)
    End Function
    ' 1 when the purchase already has a line of that product.
    Public Function DevolverCompraExistente(ByVal CompraID As Integer, ByVal ProductoID As Integer) As Integer
        ' Answers with 1 or 0 rather than a Boolean. Any number of matching lines gives 1.
        Return If(BD.ConsultaVer("select 1 from DetalleProductosCompra where CompraID = @c and ProductoID = @p", New Dictionary(Of String, Object) From {{"c", CompraID}, {"p", ProductoID}}).Rows.Count > 0, 1, 0)
    End Function

    ' Column 0 stays DetalleProductoCompraID: the purchase form reads it by index.
    Public Function devolverDetalleProductosCompraXcompraID(ByVal CompraID As Integer) As DataTable
        Return BD.ConsultaVer("select DetalleProductosCompra.DetalleProductoCompraID, Productos.Nombre as Productos, DetalleProductosCompra.PosibleFechaEntrega, DetalleProductosCompra.FechaEntrega, DetalleProductosCompra.Cantidad, DetalleProductosCompra.CostoUnitario, DetalleProductosCompra.CostoBruto, DetalleProductosCompra.CompraID, Productos.ID from DetalleProductosCompra inner join Productos on Productos.ID = DetalleProductosCompra.ProductoID where DetalleProductosCompra.CompraID = @c order by DetalleProductosCompra.DetalleProductoCompraID", New Dictionary(Of String, Object) From {{"c", CompraID}})
    End Function
    ' Latest reception of the purchase's lines; now when none is received.
    Public Function devolverMaxFechaRecepcionXcompraID(ByVal CompraID As Integer) As Date
        Dim tbl As DataTable = BD.ConsultaVer("select max(FechaEntrega) from DetalleProductosCompra where CompraID = @c", New Dictionary(Of String, Object) From {{"c", CompraID}})
        ' max returns null when no line has a delivery date, which is when the current time is
        ' returned.
        If tbl.Rows.Count = 0 OrElse IsDBNull(tbl.Rows(0)(0)) Then Return Now
        Return tbl.Rows(0)(0)
    End Function

    ' Fills the purchase report table (dtsComprasGastosNew) with the purchase's lines.
    Public Sub DevolverDataSetComproGastos(ByVal ds As DataSet, ByVal tabla As String, ByVal CompraID As Integer)
        ' Report amounts are quantity times each cost: 4 at 2.5 gives a MontoTotal of 10. Casting
        ' to float gives the report columns one numeric type.
        BD.ConsultaVerDataset(ds, "select Productos.Nombre, Productos.Presentacion as Descripcion, cast(DetalleProductosCompra.Cantidad as float) as Cantidad, cast(DetalleProductosCompra.CostoUnitario as float) as CostoUnitario, cast(DetalleProductosCompra.Cantidad * DetalleProductosCompra.CostoUnitario as float) as MontoTotal, cast(DetalleProductosCompra.CostoBruto as float) as CostoContable, cast(DetalleProductosCompra.Cantidad * DetalleProductosCompra.CostoBruto as float) as CostoTotal " &
            "from DetalleProductosCompra inner join Productos on Productos.ID = DetalleProductosCompra.ProductoID where DetalleProductosCompra.CompraID = " & CompraID & " order by DetalleProductosCompra.DetalleProductoCompraID", tabla)
    End Sub

    ''' <summary>
    ''' Left joins keep lines with no category, supplier or warehouse. The text ends with a space so
    ''' callers can append their where clause.
    ''' </summary>
    Private Const Lineas As String = "select Compras.CompraID, Compras.NroComprobante, Compras.FechaRecepcion, Proveedores.NombreEmpresa as Proveedor, Almacenes.Nombre as Almacen, TiposProductos.Descripcion as Categoria, Productos.Nombre as Producto, DetalleProductosCompra.FechaEntrega, DetalleProductosCompra.Cantidad, DetalleProductosCompra.CostoUnitario, DetalleProductosCompra.Cantidad * DetalleProductosCompra.CostoUnitario as Total " &
        "from ((((DetalleProductosCompra inner join Compras on Compras.CompraID = DetalleProductosCompra.CompraID) inner join Productos on Productos.ID = DetalleProductosCompra.ProductoID) left join TiposProductos on TiposProductos.TipoProductoID = Productos.TipoProductoID) left join Proveedores on Proveedores.ProveedorID = Compras.ProveedorID) left join Almacenes on Almacenes.AlmacenID = Compras.AlmacenID "
    ' Purchase 0, product 0 or warehouse 0: all.
    Public Function devolverDetalleCompraProducto(ByVal desde As Date, ByVal hasta As Date, ByVal CompraID As Integer, ByVal ProductoID As Integer, ByVal AlmacenID As Integer) As DataTable
        ' Filters on the purchase's reception date, not the line's delivery date, and both range
        ' ends are included.
        Return BD.ConsultaVer(Lineas & "where Compras.FechaRecepcion between @d and @h and (@c = 0 or Compras.CompraID = @c) and (@p = 0 or Productos.ID = @p) and (@a = 0 or Compras.AlmacenID = @a) order by Compras.FechaRecepcion", New Dictionary(Of String, Object) From {{"d", desde}, {"h", hasta}, {"c", CompraID}, {"p", ProductoID}, {"a", AlmacenID}})
    End Function
    Public Function devolverDetalleCompraProveedor(ByVal desde As Date, ByVal hasta As Date, ByVal ProveedorID As Integer, ByVal ProductoID As Integer, ByVal AlmacenID As Integer) As DataTable
        Return BD.ConsultaVer(Lineas & "where Compras.FechaRecepcion between @d and @h and (@pr = 0 or Compras.ProveedorID = @pr) and (@p = 0 or Productos.ID = @p) and (@a = 0 or Compras.AlmacenID = @a) order by Compras.FechaRecepcion", New Dictionary(Of String, Object) From {{"d", desde}, {"h", hasta}, {"pr", ProveedorID}, {"p", ProductoID}, {"a", AlmacenID}})
    End Function
    ' Quantity and amount bought of each product.
    Public Function devolverReporteProductosCompraxfecha(ByVal desde As Date, ByVal hasta As Date, ByVal AlmacenID As Integer) As DataTable
        ' Totals are grouped by category and product name, so one name under two categories gives
        ' two rows.
        Return BD.ConsultaVer("select Categoria, Producto, sum(Cantidad) as Cantidad, sum(Total) as Total from (" & Lineas & "where Compras.FechaRecepcion between @d and @h and (@a = 0 or Compras.AlmacenID = @a)) as tab1 group by Categoria, Producto order by Producto", New Dictionary(Of String, Object) From {{"d", desde}, {"h", hasta}, {"a", AlmacenID}})
    End Function
    Public Function devolverReporteProductosCompraxfechaXcompraID(ByVal CompraID As Integer) As DataTable
        ' The same per-product totals as the date report, limited to a single purchase.
        Return BD.ConsultaVer("select Categoria, Producto, sum(Cantidad) as Cantidad, sum(Total) as Total from (" & Lineas & "where Compras.CompraID = @c) as tab1 group by Categoria, Producto order by Producto", New Dictionary(Of String, Object) From {{"c", CompraID}})
    End Function

    ''' <summary>
    ''' Total_Pago adds only Gastos rows that have a FechaSalida. FechaProgramada is the earliest
    ''' unpaid one, and is null when none is unpaid.
    ''' </summary>
    Private Const PorCompra As String = "select Compras.CompraID, Compras.NroComprobante, Compras.FechaRecepcion, Proveedores.NombreEmpresa as Proveedor, Compras.ImporteCompra as Total_Compras, coalesce((select sum(Monto) from Gastos where Gastos.compraID = Compras.CompraID and Gastos.FechaSalida is not null), 0) as Total_Pago, " &
        "(select min(FechaProgramada) from Gastos where Gastos.compraID = Compras.CompraID and Gastos.FechaSalida is null) as FechaProgramada from Compras left join Proveedores on Proveedores.ProveedorID = Compras.ProveedorID where (@pr = 0 or Compras.ProveedorID = @pr) and (@a = 0 or Compras.AlmacenID = @a)"
    ' Per purchase: amount, paid and owed (supplier 0 or warehouse 0: all).
    Public Function devolverDetalleProvePgDeuda(ByVal ProveedorID As Integer, ByVal AlmacenID As Integer) As DataTable
        ' The debt is the purchase amount minus what was paid: 500 bought and 200 paid leaves 300.
        Return BD.ConsultaVer("select tab1.*, Total_Compras - Total_Pago as Total_Deuda from (" & PorCompra & ") as tab1 order by FechaRecepcion", ProvAlm(ProveedorID, AlmacenID))
    End Function
    ' Debts whose scheduled payment date has passed.
    Public Function devolverDetalleDeudasVencidas(ByVal ProveedorID As Integer, ByVal AlmacenID As Integer) As DataTable
        ' A purchase with no unpaid scheduled payment has a null FechaProgramada and drops out,
        ' since comparing null with @hoy is never true.
        Return BD.ConsultaVer("select tab1.*, Total_Compras - Total_Pago as Total_Deuda from (" & PorCompra & ") as tab1 where Total_Compras > Total_Pago and FechaProgramada < @hoy order by FechaProgramada", ProvAlm(ProveedorID, AlmacenID, {{"hoy", Now}}))
    End Function
    ' Unpaid payments scheduled in the range.
    Public Function devolverPagosProgramados(ByVal ProveedorID As Integer, ByVal AlmacenID As Integer, ByVal desde As Date, ByVal hasta As Date) As DataTable
        ' Each unpaid Gastos row appears on its own, not summed per purchase.
        Return BD.ConsultaVer("select Compras.CompraID, Compras.NroComprobante, Proveedores.NombreEmpresa as Proveedor, Gastos.FechaProgramada, Gastos.Monto as Total_Pago from (Gastos inner join Compras on Compras.CompraID = Gastos.compraID) left join Proveedores on Proveedores.ProveedorID = Compras.ProveedorID where Gastos.FechaSalida is null and Gastos.FechaProgramada between @d and @h and (@pr = 0 or Compras.ProveedorID = @pr) and (@a = 0 or Compras.AlmacenID = @a) order by Gastos.FechaProgramada", ProvAlm(ProveedorID, AlmacenID, {{"d", desde}, {"h", hasta}}))
    End Function
    ''' <summary>
    ''' The extras are name/value pairs in a two-column array.
    ''' </summary>
    Private Function ProvAlm(proveedorID As Integer, almacenID As Integer, Optional mas As Object(,) = Nothing) As Dictionary(Of String, Object)
        Dim p As New Dictionary(Of String, Object) From {{"pr", proveedorID}, {"a", almacenID}}
        If mas IsNot Nothing Then
            For i As Integer = 0 To mas.GetLength(0) - 1
                ' The dictionary Add throws on a repeated key, so extras must not reuse "pr" or
                ' "a".
                p.Add(mas(i, 0), mas(i, 1))
            Next
        End If
        Return p
    End Function
End Class
