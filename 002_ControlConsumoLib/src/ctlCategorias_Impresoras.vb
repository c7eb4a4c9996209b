''' <summary>The printer each product category prints on in a room (overrides the category's own).</summary>
Public Class ctlCategorias_Impresoras
    ''' <summary>
    ''' Id of the mapping being edited. When it is 0, GuardarCategorias_Impresoras inserts a new
    ''' row; any other value selects the row that is updated or deleted.
    ''' </summary>
    Private CategoriaImpresoraID As Integer

    Public Sub SetcategoriaImpresoraID(id As Integer)
        CategoriaImpresoraID = id
    End Sub
    Public Sub GuardarCategorias_Impresoras(salonID As Integer, tipoProductoID As Integer, impresoraID As Integer)
        ' The parameter names here carry the @ sign, matching the placeholders in both statements.
        Dim p = Parametros("@s", salonID, "@t", tipoProductoID, "@i", impresoraID, "@id", CategoriaImpresoraID)
        If CategoriaImpresoraID = 0 Then
            BD.ConsultaInsertar3("@s,@t,@i", "Categorias_Impresoras(SalonID,TipoProductoID,ImpresoraID)", CategoriaImpresoraID, "", p)
        Else
            BD.ConsultWithOutAlerts("UPDATE Categorias_Impresoras SET SalonID=@s,TipoProductoID=@t,ImpresoraID=@i WHERE CategoriaImpresoraID=@id", p)
        End If
    End Sub
    Public Sub EliminarCategorias_Impresoras()
        ' The delete condition is built by joining the id into the text.
        BD.ConsultaEliminar("Categorias_Impresoras", "CategoriaImpresoraID=" & CategoriaImpresoraID)
    End Sub
    Public Function devolverCategorias_Impresoras(salonID As Integer) As DataTable
        ' Inner joins leave out mappings whose category or printer row is missing, unlike the
        ' warehouse mappings, which keep such rows.
        Return BD.ConsultaVer("SELECT Categorias_Impresoras.CategoriaImpresoraID, TiposProductos.Descripcion AS Categoria, Impresoras.Nombre AS Impresora FROM (Categorias_Impresoras INNER JOIN TiposProductos ON TiposProductos.TipoProductoID=Categorias_Impresoras.TipoProductoID) INNER JOIN Impresoras ON Impresoras.ImpresoraID=Categorias_Impresoras.ImpresoraID WHERE Categorias_Impresoras.SalonID=@s ORDER BY TiposProductos.Descripcion", Parametros("@s", salonID))
    End Function
    Public Function devolverImpresorasPorDescripcionSinKDS() As DataTable
        ' Creates a new ctlImpresoras on each call and returns its list unchanged.
        Return New ctlImpresoras().devolverImpresorasPorDescripcionSinKDS()
    End Function
End Class
