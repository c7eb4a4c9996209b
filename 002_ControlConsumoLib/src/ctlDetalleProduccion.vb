''' <summary>
''' Records the lines of a production run, keeps the stock of the chosen warehouse in step with
''' them, and reads lines back for the production form and a date-range report. The stored line ID
''' decides the path: 0 inserts a new line, and any other value set through SetDetalleProduccionID
''' updates that line. An update must read the old discarded quantity before overwriting it so that
''' only the difference moves stock. Both read methods share column text so the form gets the same
''' shape for a blank template and for a saved production.
''' </summary>
Public Class ctlDetalleProduccion
    ''' <summary>
    ''' 0 means the line is not saved yet.
    ''' </summary>
    Private DetalleProduccionID As Integer

    Public Sub SetDetalleProduccionID(ByVal ID As Integer)
        DetalleProduccionID = ID
    End Sub

    ' Saves one produced line. A new production puts what was made, less what was thrown away,
    ' into the warehouse; a later edit only takes out what is newly thrown away.
    Public Sub GuardarDetalleProduccion(ByVal Cantidad As Double, ByVal Observaciones As String, ByVal ProduccionID As Integer, ByVal ProductoID As Integer, ByVal Eliminada As Double, ByVal Reciclada As Double, ByVal esProduccionNueva As Boolean, ByVal permiteEliminar As Boolean, ByVal AlmacenID As Integer)
        ' One parameter set serves both the insert and the update.
        Dim p As New Dictionary(Of String, Object) From {{"pr", ProduccionID}, {"p", ProductoID}, {"c", Cantidad}, {"e", Eliminada}, {"r", Reciclada}, {"o", Observaciones}, {"id", DetalleProduccionID}}
        Dim sumar As Double
        If DetalleProduccionID = 0 Then
            BD.ConsultaInsertar3("@pr, @p, @c, @e, @r, @o", "DetallesProduccion(ProduccionID, ProductoID, Producida, Eliminada, Reciclada, Observaciones)", DetalleProduccionID, "", p)
            ' A new line in a new production adds what was made minus what was discarded: 10 made
            ' and 2 discarded add 8. A line added to an existing production only removes the 2.
            sumar = If(esProduccionNueva, Cantidad, 0) - Eliminada
        Else
            ' The previous discarded amount is read before the update overwrites it. The stock
            ' change is old minus new, so old 2 and new 5 take 3 out. If the row is not found, the
            ' change stays 0.
            Dim ant As DataTable = BD.ConsultaVer("select coalesce(Eliminada, 0) from DetallesProduccion where DetalleProduccionID = @id", p)
            If ant.Rows.Count > 0 Then sumar = ant.Rows(0)(0) - Eliminada
            BD.ConsultWithOutAlerts("update DetallesProduccion set Producida = @c, Eliminada = @e, Reciclada = @r, Observaciones = @o where DetalleProduccionID = @id", p)
        End If
        ' No stock write happens when nothing changed.
        If sumar <> 0 Then
            ' The stock column is picked by warehouse number, so warehouse 2 updates Stock2. A
            ' null stock is counted as 0.
            BD.ConsultWithOutAlerts("update Productos set Stock" & CInt(AlmacenID) & " = coalesce(Stock" & CInt(AlmacenID) & ", 0) + @s where ID = @p", New Dictionary(Of String, Object) From {{"s", sumar}, {"p", ProductoID}})
        End If
    End Sub

    ''' <summary>
    ''' Ends with a comma so the next column list can follow directly.
    ''' </summary>
    Private Const Columnas As String = "Productos.ID as ProductoID, Productos.Nombre as Producto, CategoriasProduccion.Nombre as Categoria, "
    ''' <summary>
    ''' Empty placeholder columns keep the template and the saved-line queries in the same shape for
    ''' the form.
    ''' </summary>
    Private Const Extra As String = "cast('' as varchar(50)) as Impresora, cast('' as varchar(50)) as ProductosCombo, 0 as MeseroID, 0 as AlmacenID"
    ' The products that are produced, to fill in a new production (or a kitchen order).
    Public Function DevolverPedidoAcocina() As DataTable
        ' The blank template has ID 0 and null quantities. It lists only products that are not
        ' deleted and belong to a production category, because of the inner join.
        Return BD.ConsultaVer("select 0 as DetalleProduccionID, " & Columnas & "cast(null as float) as Cantidad, cast(null as float) as Eliminada, cast(null as float) as Reciclada, cast(null as float) as Uso, cast('' as varchar(200)) as Observaciones, " & Extra &
            " from Productos inner join CategoriasProduccion on CategoriasProduccion.CategoriaProduccionID = Productos.CategoriaProduccionID where coalesce(Productos.borrado, 0) = 0 order by CategoriasProduccion.Nombre, Productos.Nombre")
    End Function
    Public Function devolverDetallesProduccionXProduccionID(ByVal ProduccionID As Integer) As DataTable
        ' Production 0 has no saved lines, so it gets the blank template.
        If ProduccionID = 0 Then Return DevolverPedidoAcocina()
        ' Uso totals ProductosUsos for the same production and product, and is 0 when there are
        ' none. The left join keeps products that have no category.
        Return BD.ConsultaVer("select DetallesProduccion.DetalleProduccionID, " & Columnas & "DetallesProduccion.Producida as Cantidad, DetallesProduccion.Eliminada, DetallesProduccion.Reciclada, coalesce((select sum(Cantidad) from ProductosUsos where ProductosUsos.ProduccionID = DetallesProduccion.ProduccionID and ProductosUsos.ProductoID = Productos.ID), 0) as Uso, DetallesProduccion.Observaciones, " & Extra &
            " from (DetallesProduccion inner join Productos on Productos.ID = DetallesProduccion.ProductoID) left join CategoriasProduccion on CategoriasProduccion.CategoriaProduccionID = Productos.CategoriaProduccionID where DetallesProduccion.ProduccionID = @id order by CategoriasProduccion.Nombre, Productos.Nombre", New Dictionary(Of String, Object) From {{"id", ProduccionID}})
    End Function
    Public Function DevolverReporteProduccion(ByVal desde As Date, ByVal hasta As Date) As DataTable
        ' Both range ends are included, on the production date.
        Return BD.ConsultaVer("select Produccion.ProduccionID, Produccion.Fecha, CategoriasProduccion.Nombre as Categoria, Productos.Nombre as Producto, DetallesProduccion.Producida, DetallesProduccion.Eliminada, DetallesProduccion.Reciclada, DetallesProduccion.Observaciones " &
            "from ((DetallesProduccion inner join Produccion on Produccion.ProduccionID = DetallesProduccion.ProduccionID) inner join Productos on Productos.ID = DetallesProduccion.ProductoID) left join CategoriasProduccion on CategoriasProduccion.CategoriaProduccionID = Productos.CategoriaProduccionID where Produccion.Fecha between @d and @h order by Produccion.Fecha, Productos.Nombre", New Dictionary(Of String, Object) From {{"d", desde}, {"h", hasta}})
    End Function
End Class
