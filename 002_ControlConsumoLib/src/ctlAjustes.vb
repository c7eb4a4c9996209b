''' <summary>
''' Works on warehouse stock adjustments through one clsAjustes instance shared by every call.
''' SetAjusteID sets its id, LlenarClase calls its llenarclase and returns that same instance, and
''' GuardarAjuste copies date, note and warehouse into it, then calls Insertar when the id is 0 and
''' Modificar otherwise. The report methods take warehouse 0 as all. devolverReporteAjustes3
''' compares two counts for each product in either: Teorico is Inicial + Compras + Traspasos − Usos,
''' and Diferencia is Final − Teorico. So 10 counted, 5 bought, 2 sent out and 3 used give 10, and a
''' final count of 8 shows −2. Transfers are signed against the final count's warehouse.
''' </summary>
Public Class ctlAjustes
    Private ReadOnly clsAju As New clsAjustes

    Public Function GetAjusteID() As Integer
        Return clsAju._AjusteID
    End Function
    Public Sub SetAjusteID(ByVal ID As Integer)
        clsAju._AjusteID = ID
    End Sub
    Public Function LlenarClase() As clsAjustes
        clsAju.llenarclase()
        Return clsAju
    End Function

    Public Sub GuardarAjuste(ByVal Fecha As Date, ByVal Observacion As String, ByVal AlmacenID As Integer)
        clsAju._Fecha = Fecha
        clsAju._Observacion = Observacion
        clsAju._AlmacenID = AlmacenID
        If clsAju._AjusteID = 0 Then
            clsAju.Insertar()
        Else
            clsAju.Modificar()
        End If
    End Sub
    Public Sub EliminarAjuste()
        clsAju.Eliminar()
    End Sub

    ' Date of the latest adjustment; Date.MinValue when there is none.
    Public Function getLastDate() As Date
        Dim tbl As DataTable = BD.ConsultaVer("select max(Fecha) from Ajustes")
        If tbl.Rows.Count = 0 OrElse IsDBNull(tbl.Rows(0)(0)) Then Return Date.MinValue
        Return tbl.Rows(0)(0)
    End Function

    Private Const Lista As String = "select Ajustes.AjusteID, Ajustes.Fecha, Almacenes.Nombre as Almacen, Ajustes.Observacion from Ajustes left join Almacenes on Almacenes.AlmacenID = Ajustes.AlmacenID"
    Public Function devolverAjustes(ByVal search As String, ByVal field As String) As DataTable
        If search.Length = 0 Then Return BD.ConsultaVer(Lista & " order by Ajustes.Fecha desc")
        Return BD.ConsultaVer("select * from (" & Lista & ") as tab1 where " & field & " " & search & " order by Fecha desc")
    End Function
    Public Function Devolver1mesAtras() As DataTable
        Return BD.ConsultaVer(Lista & " where Ajustes.Fecha >= @f order by Ajustes.Fecha desc", New Dictionary(Of String, Object) From {{"f", Today.AddMonths(-1)}})
    End Function
    Public Function devolverListaAjustes(ByVal AlmacenID As Integer) As DataTable
        Return BD.ConsultaVer("select AjusteID, cast(Fecha as varchar(30)) as Fecha from Ajustes where @a = 0 or AlmacenID = @a order by Fecha desc", New Dictionary(Of String, Object) From {{"a", AlmacenID}})
    End Function

    Private Const Detalle As String = " from ((DetallesAjustes inner join Ajustes on Ajustes.AjusteID = DetallesAjustes.AjusteID) inner join Productos on Productos.ID = DetallesAjustes.ProductoID) left join TiposProductos on TiposProductos.TipoProductoID = Productos.TipoProductoID left join Almacenes on Almacenes.AlmacenID = Ajustes.AlmacenID where Ajustes.Fecha between @d and @h and (@a = 0 or Ajustes.AlmacenID = @a)"
    ' Every detail line of the adjustments in the range (warehouse 0: all).
    Public Function devolverReporteAjustes(ByVal desde As Date, ByVal hasta As Date, ByVal AlmacenID As Integer) As DataTable
        Return BD.ConsultaVer("select Ajustes.AjusteID, Ajustes.Fecha, Almacenes.Nombre as Almacen, TiposProductos.Descripcion as Categoria, Productos.Nombre as Producto, DetallesAjustes.CantidadTeorica, DetallesAjustes.CantidadFinal, DetallesAjustes.Cantidad, DetallesAjustes.Costo, DetallesAjustes.Cantidad * DetallesAjustes.Costo as Total, DetallesAjustes.Observacion" & Detalle & " order by Ajustes.Fecha, Productos.Nombre", RangoAlmacen(desde, hasta, AlmacenID))
    End Function
    ' The same lines summed by product.
    Public Function devolverReporteAjustes2(ByVal desde As Date, ByVal hasta As Date, ByVal AlmacenID As Integer) As DataTable
        Return BD.ConsultaVer("select TiposProductos.Descripcion as Categoria, Productos.Nombre as Producto, sum(DetallesAjustes.Cantidad) as Cantidad, sum(DetallesAjustes.Cantidad * DetallesAjustes.Costo) as Total" & Detalle & " group by TiposProductos.Descripcion, Productos.Nombre order by Productos.Nombre", RangoAlmacen(desde, hasta, AlmacenID))
    End Function
    Private Function RangoAlmacen(desde As Date, hasta As Date, almacenID As Integer) As Dictionary(Of String, Object)
        Return New Dictionary(Of String, Object) From {{"d", desde}, {"h", hasta}, {"a", almacenID}}
    End Function

    ' Between two counts of the same warehouse: the first count, what came in and went out, the
    ' stock that should have been at the second count, the second count and the difference.
    Public Function devolverReporteAjustes3(ByVal AjusteIni As Integer, ByVal AjusteFin As Integer, ByVal FechaIni As Date, ByVal FechaFin As Date) As DataTable
        Return BD.ConsultaVer("select Categoria, Producto, Inicial, Compras, Traspasos, Usos, Inicial + Compras + Traspasos - Usos as Teorico, Final, Final - (Inicial + Compras + Traspasos - Usos) as Diferencia from (" &
            "select TiposProductos.Descripcion as Categoria, Productos.Nombre as Producto, " &
            "coalesce((select sum(CantidadFinal) from DetallesAjustes where AjusteID = @ai and ProductoID = Productos.ID), 0) as Inicial, " &
            "coalesce((select sum(DetalleProductosCompra.Cantidad) from DetalleProductosCompra inner join Compras on Compras.CompraID = DetalleProductosCompra.CompraID where Compras.AlmacenID = a.AlmacenID and DetalleProductosCompra.ProductoID = Productos.ID and DetalleProductosCompra.FechaEntrega between @fi and @ff), 0) as Compras, " &
            "coalesce((select sum(case when Traspasos.AlmacenID2 = a.AlmacenID then DetallesTraspasos.Cantidad else -DetallesTraspasos.Cantidad end) from DetallesTraspasos inner join Traspasos on Traspasos.TraspasoID = DetallesTraspasos.TraspasoID where (Traspasos.AlmacenID = a.AlmacenID or Traspasos.AlmacenID2 = a.AlmacenID) and DetallesTraspasos.ProductoID = Productos.ID and Traspasos.Fecha between @fi and @ff), 0) as Traspasos, " &
            "coalesce((select sum(ProductosUsos.Cantidad) from ProductosUsos where ProductosUsos.ProductoID = Productos.ID and ProductosUsos.Fecha between @fi and @ff), 0) as Usos, " &
            "coalesce((select sum(CantidadFinal) from DetallesAjustes where AjusteID = @af and ProductoID = Productos.ID), 0) as Final " &
            "from (Productos left join TiposProductos on TiposProductos.TipoProductoID = Productos.TipoProductoID) cross join (select AlmacenID from Ajustes where AjusteID = @af) as a " &
            "where Productos.ID in (select ProductoID from DetallesAjustes where AjusteID in (@ai, @af))) as tab1 order by Producto",
            New Dictionary(Of String, Object) From {{"ai", AjusteIni}, {"af", AjusteFin}, {"fi", FechaIni}, {"ff", FechaFin}})
    End Function
End Class
