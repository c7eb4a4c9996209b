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
End Class
