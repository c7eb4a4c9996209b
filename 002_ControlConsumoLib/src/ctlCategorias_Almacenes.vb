' Which warehouse a product category of a room (salon) sells from.
Public Class ctlCategorias_Almacenes
    ''' <summary>
    ''' Id of the mapping being edited. When it is 0, GuardarCategorias_Almacenes inserts a new row;
    ''' any other value is the row that is updated or deleted.
    ''' </summary>
    Private categoriaAlmacenID As Integer

    Public Sub SetcategoriaAlmacenID(ByVal ID As Integer)
        categoriaAlmacenID = ID
    End Sub
    Public Function devolverCategorias_Almacenes(ByVal SalonID As Integer) As DataTable
        ' Left joins keep mappings whose category or warehouse row is missing; their name columns
        ' come back null.
        Return BD.ConsultaVer("select Categorias_Almacenes.categoriaAlmacenID, TiposProductos.Descripcion as Categoria, Almacenes.Nombre as Almacenes from (Categorias_Almacenes left join TiposProductos on TiposProductos.TipoProductoID = Categorias_Almacenes.TipoProductoID) left join Almacenes on Almacenes.AlmacenID = Categorias_Almacenes.AlmacenID where Categorias_Almacenes.SalonID = @s order by TiposProductos.Descripcion", New Dictionary(Of String, Object) From {{"s", SalonID}})
    End Function
    Public Function DevolverTodosAlmacenesInternos(ByVal meseroID As Integer) As DataTable
        ' Calls ctlAlmacenes with the same filter: −1 returns all internal warehouses, and any
        ' other id returns those in that person's charge plus those in nobody's.
        Return New ctlAlmacenes().DevolverTodosAlmacenesInternos(meseroID)
    End Function
    Public Sub GuardarCategorias_Almacenes(ByVal SalonID As Integer, ByVal TipoProductoID As Integer, ByVal AlmacenID As Integer)
        ' One dictionary serves both statements. The insert uses only @s, @t and @a, and @id
        ' matters only for the update.
        Dim p As New Dictionary(Of String, Object) From {{"s", SalonID}, {"t", TipoProductoID}, {"a", AlmacenID}, {"id", categoriaAlmacenID}}
        If categoriaAlmacenID = 0 Then
            BD.ConsultaInsertar3("@s, @t, @a", "Categorias_Almacenes(SalonID, TipoProductoID, AlmacenID)", categoriaAlmacenID, "", p)
        Else
            BD.ConsultWithOutAlerts("update Categorias_Almacenes set SalonID = @s, TipoProductoID = @t, AlmacenID = @a where categoriaAlmacenID = @id", p)
        End If
    End Sub
    Public Sub EliminarCategorias_Almacenes()
        BD.ConsultWithOutAlerts("delete from Categorias_Almacenes where categoriaAlmacenID = @id", New Dictionary(Of String, Object) From {{"id", categoriaAlmacenID}})
    End Sub
End Class
