''' <summary>
''' Keeps inventory-count adjustments: it builds the counting grid, saves each counted line, makes
''' the counted quantity the product's stock, and reads lines back for the ticket, the report and
''' the totals. The line ID held in DetalleAjusteID decides whether GuardarDetalleAjuste inserts or
''' updates, so callers set it with SetDetalleAjusteID before each save. Every query goes through
''' the shared BD helper. Each warehouse has its own stock column on Productos, named Stock followed
''' by the warehouse number.
''' </summary>
Public Class ctlDetallesAjustes
    ''' <summary>
    ''' Row key of the line being saved: 0 makes the next GuardarDetalleAjuste insert, and any other
    ''' value makes it update that row. The field is handed to the insert call, and its value after
    ''' the save decides whether stock is written.
    ''' </summary>
    Private DetalleAjusteID As Integer

    Public Function GetDetalleAjusteID() As Integer
        Return DetalleAjusteID
    End Function
    Public Sub SetDetalleAjusteID(ByVal ID As Integer)
        DetalleAjusteID = ID
    End Sub

    ' The counting grid: every product with its stock in the warehouse for a new adjustment (0),
    ' the saved lines for an existing one.
    Public Function devolverDetallesAjustesXAjusteID(ByVal AjusteID As Integer, ByVal AlmacenID As Integer) As DataTable
        ' Both branches select the same columns in the same order, so the grid binds either result
        ' the same way. campos and resto hold the parts the two branches share, and only the
        ' middle columns differ.
        Const campos As String = "select Productos.ID, TiposProductos.Descripcion as Tipos, Productos.Codigo, Productos.Nombre, Productos.Presentacion, Productos.CantidadML, Productos.UnidadContenido, "
        Const resto As String = "TiposProductos.Orden, cast(Productos.Habilitado as bit) as Habilitado from Productos left join TiposProductos on TiposProductos.TipoProductoID = Productos.TipoProductoID"
        ' A new adjustment (0) lists every product not marked borrado, with current stock read
        ' from Stock<AlmacenID>; for example, AlmacenID 2 reads Productos.Stock2.
        ' CantidadAjustada, CantidadFinal and Observacion come back null or empty for the user to
        ' fill.
        If AjusteID = 0 Then
            Return BD.ConsultaVer(campos & "cast(Productos.Stock" & CInt(AlmacenID) & " as float) as enStock, Productos.Costo, Productos.CostoBruto, cast(null as float) as CantidadAjustada, cast(null as float) as CantidadFinal, cast('' as varchar(500)) as Observacion, " & resto & " where coalesce(Productos.borrado, 0) = 0 order by TiposProductos.Orden, Productos.Nombre")
        End If
        ' A saved adjustment shows only its own lines. enStock comes from CantidadTeorica, the
        ' stock stored when the line was saved, and costs come from the line rather than the
        ' product. No borrado filter applies here.
        Return BD.ConsultaVer(campos & "DetallesAjustes.CantidadTeorica as enStock, DetallesAjustes.Costo, DetallesAjustes.CostoBruto, DetallesAjustes.Cantidad as CantidadAjustada, DetallesAjustes.CantidadFinal, DetallesAjustes.Observacion, " & resto & " inner join DetallesAjustes on DetallesAjustes.ProductoID = Productos.ID where DetallesAjustes.AjusteID = @a order by TiposProductos.Orden, Productos.Nombre", New Dictionary(Of String, Object) From {{"a", AjusteID}})
    End Function

    ' Saves one counted line; the counted quantity becomes the product's stock in that warehouse.
    Public Sub GuardarDetalleAjuste(ByVal CantidadAjustada As Double, ByVal Observacion As String, ByVal AjusteID As Integer, ByVal ProductoID As Integer, ByVal CantidadFinal As Double, ByVal enStock As Double, ByVal Costo As Double, ByVal AlmacenID As Integer, ByVal CostoBruto As Double)
        ' One parameter set serves both the insert and the update, and the stock update at the end
        ' reuses @cf and @p from it.
        Dim p As New Dictionary(Of String, Object) From {{"a", AjusteID}, {"p", ProductoID}, {"c", CantidadAjustada}, {"cf", CantidadFinal}, {"ct", enStock}, {"co", Costo}, {"cb", CostoBruto}, {"o", Observacion}}
        If DetalleAjusteID = 0 Then
            BD.ConsultaInsertar3("@a, @p, @c, @cf, @ct, @co, @cb, @o", "DetallesAjustes(AjusteID, ProductoID, Cantidad, CantidadFinal, CantidadTeorica, Costo, CostoBruto, Observacion)", DetalleAjusteID, "", p)
        Else
            ' Only the update needs the row key, so @id is added here alone.
            p.Add("id", DetalleAjusteID)
            BD.ConsultWithOutAlerts("update DetallesAjustes set AjusteID = @a, ProductoID = @p, Cantidad = @c, CantidadFinal = @cf, CantidadTeorica = @ct, Costo = @co, CostoBruto = @cb, Observacion = @o where DetalleAjusteID = @id", p)
        End If
        ' Stock is overwritten, not shifted by a difference: with CantidadFinal 8 and AlmacenID 1,
        ' Productos.Stock1 becomes 8 whatever it held before. When DetalleAjusteID is still 0
        ' after the save, the product is left untouched.
        If DetalleAjusteID > 0 Then
            BD.ConsultWithOutAlerts("update Productos set Stock" & CInt(AlmacenID) & " = @cf where ID = @p", p)
        End If
    End Sub

    ' The saved lines with product name and presentation (ticket).
    Public Function DevolverDetalleAjuste(ByVal AjusteID As Integer) As DataTable
        ' Returns every DetallesAjustes column plus product name and presentation, ordered by
        ' name. A line whose product row is missing is dropped by the inner join.
        Return BD.ConsultaVer("select DetallesAjustes.*, Productos.Nombre, Productos.Presentacion from DetallesAjustes inner join Productos on Productos.ID = DetallesAjustes.ProductoID where DetallesAjustes.AjusteID = @a order by Productos.Nombre", New Dictionary(Of String, Object) From {{"a", AjusteID}})
    End Function
    ' Fills the report table (dtsReporteAjusteInv) with the adjustment's lines.
    Public Sub DevolverDetalleAjuste(ByVal ds As DataSet, ByVal tabla As String, ByVal AjusteID As Integer)
        ' Quantities and the line total Cantidad × Costo are cast to text for the report, except
        ' CantidadFinalAjustada, which stays float. The left joins keep lines whose product has no
        ' type or whose adjustment has no warehouse. Rows sort by category description, then
        ' product name.
        BD.ConsultaVerDataset(ds, "select Almacenes.Nombre as Almacen, cast(Ajustes.AjusteID as varchar(20)) as AjusteID, TiposProductos.Descripcion as Categoria, Productos.Nombre as Producto, cast(DetallesAjustes.CantidadTeorica as varchar(30)) as CantidadTeorica, Productos.Presentacion, cast(DetallesAjustes.Cantidad as varchar(30)) as CantidadAjustada, cast(DetallesAjustes.CantidadFinal as float) as CantidadFinalAjustada, cast(DetallesAjustes.Cantidad * DetallesAjustes.Costo as varchar(30)) as CostoTotal, DetallesAjustes.Observacion " &
            "from (((DetallesAjustes inner join Ajustes on Ajustes.AjusteID = DetallesAjustes.AjusteID) inner join Productos on Productos.ID = DetallesAjustes.ProductoID) left join TiposProductos on TiposProductos.TipoProductoID = Productos.TipoProductoID) left join Almacenes on Almacenes.AlmacenID = Ajustes.AlmacenID " &
            "where DetallesAjustes.AjusteID = " & AjusteID & " order by TiposProductos.Descripcion, Productos.Nombre", tabla)
    End Sub
    Public Sub devolverTotalesAjuste(ByRef TotalCant As Double, ByRef TotalCosto As Double, ByRef TotalVenta As Double, ByVal AjusteID As Integer)
        ' Sums over the adjustment's lines, with coalesce turning an adjustment with no lines into
        ' zeros. The sale total uses the product's current Precio. Example: lines of 2 at cost 10
        ' and 3 at cost 4 give TotalCant 5 and TotalCosto 32.
        Dim tbl As DataTable = BD.ConsultaVer("select coalesce(sum(DetallesAjustes.Cantidad), 0), coalesce(sum(DetallesAjustes.Cantidad * DetallesAjustes.Costo), 0), coalesce(sum(DetallesAjustes.Cantidad * Productos.Precio), 0) from DetallesAjustes inner join Productos on Productos.ID = DetallesAjustes.ProductoID where DetallesAjustes.AjusteID = @a", New Dictionary(Of String, Object) From {{"a", AjusteID}})
        ' If no row comes back, the ByRef totals keep whatever the caller passed in.
        If tbl.Rows.Count = 0 Then Exit Sub
        TotalCant = tbl.Rows(0)(0)
        TotalCosto = tbl.Rows(0)(1)
        TotalVenta = tbl.Rows(0)(2)
    End Sub

    Public Sub EliminarDetalleAjustexProductoID(ByVal ProductoID As Integer)
        ' Removes this product's lines from every adjustment at once; stock columns are not
        ' touched.
        BD.ConsultWithOutAlerts("delete from DetallesAjustes where ProductoID = @p", New Dictionary(Of String, Object) From {{"p", ProductoID}})
    End Sub
End Class
