''' <summary>The product categories offered in each room.</summary>
Public Class ctlCategorias_Salones
    ''' <summary>
    ''' Zero means the next GuardarCategorias_Salones inserts a row; any other value makes it update
    ''' that row and makes EliminarCategorias_Salones delete it.
    ''' </summary>
    Private CategoriaSalonID As Integer

    Public Sub SetCategoriaSalonID(id As Integer)
        CategoriaSalonID = id
    End Sub
    Public Sub GuardarCategorias_Salones(salonID As Integer, tipoProductoID As Integer)
        ' @id is bound on both paths, although only the UPDATE text refers to it.
        Dim p = Parametros("@s", salonID, "@t", tipoProductoID, "@id", CategoriaSalonID)
        If CategoriaSalonID = 0 Then
            BD.ConsultaInsertar3("@s,@t", "Categorias_Salones(SalonID,TipoProductoID)", CategoriaSalonID, "", p)
        Else
            BD.ConsultWithOutAlerts("UPDATE Categorias_Salones SET SalonID=@s,TipoProductoID=@t WHERE CategoriaSalonID=@id", p)
        End If
    End Sub
    Public Sub EliminarCategorias_Salones()
        BD.ConsultaEliminar("Categorias_Salones", "CategoriaSalonID=" & CategoriaSalonID)
    End Sub
    ''' <summary>
    ''' Lists a room's categories alphabetically by product-type description, with the
    ''' CategoriaSalonID a caller passes to SetCategoriaSalonID before editing or deleting one.
    ''' </summary>
    Public Function devolverCategorias_Salones(salonID As Integer) As DataTable
        Return BD.ConsultaVer("SELECT Categorias_Salones.CategoriaSalonID, TiposProductos.Descripcion AS Categoria FROM Categorias_Salones INNER JOIN TiposProductos ON TiposProductos.TipoProductoID=Categorias_Salones.TipoProductoID WHERE Categorias_Salones.SalonID=@s ORDER BY TiposProductos.Descripcion", Parametros("@s", salonID))
    End Function
End Class
