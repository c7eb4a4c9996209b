''' <summary>
''' Handles stock transfers between warehouses: it builds the transfer grid, stores each line, moves
''' the quantity between the two warehouses' stock columns, and fills the delivery-note report.
''' GuardarDetalleTraspaso can run against another database passed in as sqlr. There it changes
''' stock only in warehouses that database's Almacenes marks as Interno, which EsInterno checks.
''' DetalleTraspasoID is handed to the insert, and its value afterwards gates every stock and price
''' change.
''' </summary>
Public Class ctlDetallesTraspasos
    Private DetalleTraspasoID As Integer

    Public Sub SetDetalleTraspasoID(ByVal ID As Integer)
        DetalleTraspasoID = ID
    End Sub

    ' The transfer grid: every product with its stock in AlmacenID for a new transfer (0), the
    ' saved lines for an existing one.
    Public Function devolverDetallesTraspasosXTraspasoID(ByVal TraspasoID As Integer, ByVal AlmacenID As Integer) As DataTable
        ' Both branches return the same columns in the same order, so the grid binds either result
        ' alike.
        Const campos As String = "select Productos.ID, TiposProductos.Descripcion as Tipos, Productos.Nombre, Productos.Presentacion, Productos.CantidadML, Productos.UnidadContenido, Productos.Precio, "
        Const desde As String = " from Productos left join TiposProductos on TiposProductos.TipoProductoID = Productos.TipoProductoID"
        ' For a new transfer (0), every product not marked borrado is listed with its current
        ' stock from Stock<AlmacenID> (AlmacenID 4 reads Stock4). The quantity, total and
        ' observation columns come back empty.
        If TraspasoID = 0 Then
            Return BD.ConsultaVer(campos & "cast(Productos.Stock" & CInt(AlmacenID) & " as float) as enStock, Productos.Costo, cast(null as float) as CostoTotal, cast(null as float) as CantidadAjustada, cast(null as float) as CantidadFinal, cast('' as varchar(500)) as Observacion, cast(Productos.Habilitado as bit) as Habilitado" & desde & " where coalesce(Productos.borrado, 0) = 0 order by TiposProductos.Orden, Productos.Nombre")
        End If
        ' A saved transfer lists only its own lines. enStock comes from the stored
        ' CantidadTeorica, and CostoTotal is computed as Cantidad × Costo, e.g. 3 × 2.5 = 7.5.
        Return BD.ConsultaVer(campos & "DetallesTraspasos.CantidadTeorica as enStock, DetallesTraspasos.Costo, DetallesTraspasos.Cantidad * DetallesTraspasos.Costo as CostoTotal, DetallesTraspasos.Cantidad as CantidadAjustada, DetallesTraspasos.CantidadFinal, DetallesTraspasos.Observacion, cast(Productos.Habilitado as bit) as Habilitado" & desde & " inner join DetallesTraspasos on DetallesTraspasos.ProductoID = Productos.ID where DetallesTraspasos.TraspasoID = @t order by TiposProductos.Orden, Productos.Nombre", New Dictionary(Of String, Object) From {{"t", TraspasoID}})
    End Function

    ' Saves one line on sqlr (a branch's database) or here. With modificarStock the quantity leaves
    ' AlmacenID and enters AlmacenID2, on whichever of them is internal to that database; with
    ' modificarPrecio the product takes the given price.
    Public Sub GuardarDetalleTraspaso(ByVal Cantidad As Double, ByVal Observacion As String, ByVal TraspasoID As Integer, ByVal ProductoID As Integer, ByVal CantidadFinal As Double, ByVal enStock As Double, ByVal modificarStock As Boolean, ByVal Costo As Double, ByVal AlmacenID As Integer, ByVal AlmacenID2 As Integer, ByVal Precio As Double, ByVal modificarPrecio As Boolean, ByVal sqlr As BD_SQL)
        ' When sqlr is Nothing, a new BD_SQL is used; every later query in this save, including
        ' the EsInterno checks, goes through the same db.
        Dim db As BD_SQL = If(sqlr, New BD_SQL)
        Dim p As New Dictionary(Of String, Object) From {{"t", TraspasoID}, {"p", ProductoID}, {"c", Cantidad}, {"cf", CantidadFinal}, {"ct", enStock}, {"co", Costo}, {"o", Observacion}, {"pr", Precio}}
        ' Every call inserts a new line. Precio is not stored on the line; it is used only for the
        ' price update below.
        db.ConsultaInsertar3("@t, @p, @c, @cf, @ct, @co, @o", "DetallesTraspasos(TraspasoID, ProductoID, Cantidad, CantidadFinal, CantidadTeorica, Costo, Observacion)", DetalleTraspasoID, "", p)
        ' When DetalleTraspasoID is 0 after the insert, no stock or price is changed.
        If DetalleTraspasoID = 0 Then Exit Sub
        If modificarStock Then
            ' A null stock counts as 0. Example: with Cantidad 5, Stock1 12 and Stock2 null, the
            ' result is Stock1 7 and Stock2 5. Each side is applied only if that warehouse is
            ' internal to db.
            If EsInterno(db, AlmacenID) Then db.ConsultWithOutAlerts("update Productos set Stock" & CInt(AlmacenID) & " = coalesce(Stock" & CInt(AlmacenID) & ", 0) - @c where ID = @p", p)
            If EsInterno(db, AlmacenID2) Then db.ConsultWithOutAlerts("update Productos set Stock" & CInt(AlmacenID2) & " = coalesce(Stock" & CInt(AlmacenID2) & ", 0) + @c where ID = @p", p)
        End If
        ' The price change runs whether or not modificarStock is set.
        If modificarPrecio Then db.ConsultWithOutAlerts("update Productos set Precio = @pr where ID = @p", p)
    End Sub
    Private Function EsInterno(db As BD_SQL, almacenID As Integer) As Boolean
        Dim tbl As DataTable = db.ConsultaVer("select Interno from Almacenes where AlmacenID = @a", New Dictionary(Of String, Object) From {{"a", almacenID}})
        ' Returns True only when the warehouse row exists and its Interno value is non-null and
        ' nonzero. A warehouse missing from db counts as not internal, so its stock is left alone.
        Return tbl.Rows.Count > 0 AndAlso Not IsDBNull(tbl.Rows(0)(0)) AndAlso CInt(tbl.Rows(0)(0)) <> 0
    End Function

    ' Fills the delivery-note table (dtsReporteSalida) with the transfer's lines.
    Public Sub DevolverDetalleTraspaso(ByVal ds As DataSet, ByVal tabla As String, ByVal TraspasoID As Integer, ByVal AlmacenID As Integer)
        ' Text casts feed the report's string fields while Costo stays float. Lines sort by type
        ' description, then name, and the left join keeps products without a type.
        BD.ConsultaVerDataset(ds, "select Productos.ID, TiposProductos.Descripcion as Tipos, Productos.Nombre, cast(DetallesTraspasos.CantidadTeorica as varchar(30)) as enStock, cast(Productos.CantidadML as varchar(30)) as CantidadML, cast(Productos.UnidadContenido as varchar(30)) as UnidadContenido, Productos.Presentacion, cast(DetallesTraspasos.Cantidad as varchar(30)) as CantidadAjustada, cast(DetallesTraspasos.CantidadFinal as varchar(30)) as CantidadFinal, DetallesTraspasos.Observacion, cast(DetallesTraspasos.Costo as float) as Costo, cast(Productos.Habilitado as varchar(10)) as Habilitado " &
            "from (DetallesTraspasos inner join Productos on Productos.ID = DetallesTraspasos.ProductoID) left join TiposProductos on TiposProductos.TipoProductoID = Productos.TipoProductoID where DetallesTraspasos.TraspasoID = " & TraspasoID & " order by TiposProductos.Descripcion, Productos.Nombre", tabla)
    End Sub
End Class
