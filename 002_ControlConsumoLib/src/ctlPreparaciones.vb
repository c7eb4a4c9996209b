Public Class ctlPreparaciones
    Private ReadOnly clsPre As New clsPreparaciones

    Public Sub SetPreparacionID(id As Integer)
        clsPre._PreparacionID = id
    End Sub
    Public Function GetPreparacionID() As Integer
        Return clsPre._PreparacionID
    End Function
    Public Function LlenarClase() As clsPreparaciones
        clsPre.llenarclase()
        Return clsPre
    End Function
    ''' <summary>Saves a preparation line of a product (or of a whole category); db: another branch's database or Nothing.</summary>
    Public Sub GuardarPreparacion(cantidad As Double, concepto As String, paraProductoID As Integer, paraCategoriaID As Integer, puedeDisminuir As Boolean, db As BD_SQL)
        clsPre._cantidad = cantidad
        clsPre._Concepto = concepto
        clsPre._ParaProductoID = paraProductoID
        clsPre._ParaCategoriaID = paraCategoriaID
        clsPre._PuedeDisminuir = puedeDisminuir
        clsPre.Guardar()
    End Sub
    Public Sub EliminarPreparacion()
        clsPre.Eliminar()
    End Sub
    ''' <summary>The preparations of a product, or of a category when productoID is 0.</summary>
    Public Function devolverPreparacionesParaProducto(productoID As Integer, tipoProductoID As Integer) As DataTable
        Return BD.ConsultaVer("SELECT PreparacionID, Concepto, Cantidad, PuedeDisminuir FROM Preparaciones WHERE " & If(productoID > 0, "ParaProductoID=@p", "ParaCategoriaID=@t") & " ORDER BY PreparacionID", Parametros("@p", productoID, "@t", tipoProductoID))
    End Function
    ''' <summary>The products whose recipe uses this product.</summary>
    Public Function DevolverSiSoyUsadoComoPreparacion(productoID As Integer) As DataTable
        Return BD.ConsultaVer("SELECT DISTINCT Productos.ID, Productos.Nombre FROM (PreparacionesComodines INNER JOIN Preparaciones ON Preparaciones.PreparacionID=PreparacionesComodines.PreparacionID) INNER JOIN Productos ON Productos.ID=Preparaciones.ParaProductoID WHERE PreparacionesComodines.DeProductoID=@p AND COALESCE(Productos.borrado,0)=0", Parametros("@p", productoID))
    End Function
    ''' <summary>The recipe of every product: product, price, line, possible ingredient and its cost (only those for sale when soloHabilitados; combos when combos).</summary>
    Public Function devolverPreparacionesParTodosProductos(combos As Boolean, soloHabilitados As Boolean) As DataTable
        Return BD.ConsultaVer("SELECT P.ID, P.Nombre AS Producto, P.Precio, Preparaciones.Concepto, Preparaciones.Cantidad, I.Nombre AS PosibleInsumo, I.Costo, I.TienePreparacion" &
            " FROM ((Productos P INNER JOIN Preparaciones ON Preparaciones.ParaProductoID=P.ID) INNER JOIN PreparacionesComodines ON PreparacionesComodines.PreparacionID=Preparaciones.PreparacionID) INNER JOIN Productos I ON I.ID=PreparacionesComodines.DeProductoID" &
            " WHERE COALESCE(P.borrado,0)=0 AND COALESCE(P.esCombo,0)=@c" & If(soloHabilitados, " AND P.Habilitado=1", "") & " ORDER BY P.Nombre, Preparaciones.PreparacionID", Parametros("@c", If(combos, 1, 0)))
    End Function
    ''' <summary>As devolverPreparacionesParTodosProductos, only the lines whose ingredient has a recipe of its own.</summary>
    Public Function devolverpreparacionesParaTodosProductosSubReceta() As DataTable
        Return BD.ConsultaVer("SELECT P.ID, P.Nombre AS Producto, P.Precio, Preparaciones.Concepto, Preparaciones.Cantidad, I.Nombre AS PosibleInsumo, I.Costo, I.TienePreparacion" &
            " FROM ((Productos P INNER JOIN Preparaciones ON Preparaciones.ParaProductoID=P.ID) INNER JOIN PreparacionesComodines ON PreparacionesComodines.PreparacionID=Preparaciones.PreparacionID) INNER JOIN Productos I ON I.ID=PreparacionesComodines.DeProductoID" &
            " WHERE COALESCE(P.borrado,0)=0 AND I.TienePreparacion=1 ORDER BY P.Nombre, Preparaciones.PreparacionID")
    End Function
End Class
