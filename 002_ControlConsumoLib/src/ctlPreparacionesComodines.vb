''' <summary>
''' Handles the options of recipe lines (PreparacionesComodines), each tying a line to a product
''' that can fill it: the option held by id is saved (insert at 0, else update) or deleted, and
''' queries list a line's options with their product data. getProductsRecursive walks a product's
''' recipe lines, takes each line's first option as its ingredient, and appends a row per line to a
''' table the caller supplies, going down into ingredients that have recipes of their own.
''' </summary>
Public Class ctlPreparacionesComodines
    Private ReadOnly clsPreCom As New clsPreparacionesComodines

    Public Sub SetPreparacionComodinID(id As Integer)
        clsPreCom._PreparacionComodinID = id
    End Sub
    Public Function LlenarClase() As clsPreparacionesComodines
        clsPreCom.llenarclase()
        Return clsPreCom
    End Function
    ''' <summary>Saves an option (ingredient) of a preparation: new when no id is set.</summary>
    Public Sub GuardarPreparacionComodin(deProductoID As Integer, preparacionID As Integer, precio As Double, modificaPrecio As Boolean, modificaProductoID As Object, db As BD_SQL)
        clsPreCom._deProductoID = deProductoID
        clsPreCom._PreparacionID = preparacionID
        clsPreCom._Precio = precio
        clsPreCom._modificaPrecio = modificaPrecio
        clsPreCom._ModificaProductoID = VariableGeneral.NZ(modificaProductoID, 0)
        If clsPreCom._PreparacionComodinID = 0 Then
            clsPreCom.Insertar(db)
        Else
            clsPreCom.Modificar(db)
        End If
    End Sub
    Public Sub EliminarPreparacionComodin()
        ' The id is written into the condition text rather than passed as a parameter.
        BD.ConsultaEliminar("PreparacionesComodines", "PreparacionComodinID=" & clsPreCom._PreparacionComodinID)
    End Sub
    ''' <summary>
    ''' Shared by the plain option list, in the order the options were created.
    ''' </summary>
    Private Const Opciones As String = "SELECT PreparacionesComodines.PreparacionComodinID, PreparacionesComodines.DeProductoID, Productos.Nombre, Productos.UnidadContenido, Productos.CantidadML, PreparacionesComodines.Precio, PreparacionesComodines.ModificaPrecio" &
        " FROM PreparacionesComodines INNER JOIN Productos ON Productos.ID=PreparacionesComodines.DeProductoID WHERE PreparacionesComodines.PreparacionID=@p ORDER BY PreparacionesComodines.PreparacionComodinID"
    Public Function devolverPreparacionesComodinesParaPreparaciones1(preparacionID As Integer) As DataTable
        Return BD.ConsultaVer(Opciones, Parametros("@p", preparacionID))
    End Function
    ''' <summary>The options of a combo line, with the product each one replaces.</summary>
    Public Function devolverPreparacionesComodinesParaPreparacionescombos(preparacionID As Integer) As DataTable
        ' The left join keeps options that replace no product, with ModificaProducto left null.
        Return BD.ConsultaVer("SELECT PreparacionesComodines.PreparacionComodinID, PreparacionesComodines.DeProductoID, Productos.Nombre, Productos.UnidadContenido, PreparacionesComodines.Precio, PreparacionesComodines.ModificaPrecio, P2.Nombre AS ModificaProducto" &
            " FROM (PreparacionesComodines INNER JOIN Productos ON Productos.ID=PreparacionesComodines.DeProductoID) LEFT JOIN Productos P2 ON P2.ID=PreparacionesComodines.ModificaProductoID WHERE PreparacionesComodines.PreparacionID=@p ORDER BY PreparacionesComodines.PreparacionComodinID", Parametros("@p", preparacionID))
    End Function
    ''' <summary>The preparations of a product (PreparacionID, Cantidad).</summary>
    Public Function DevolverPreparacionesParaProducto(productoID As Integer, almacenID As Integer) As DataTable
        Return BD.ConsultaVer("SELECT PreparacionID, Cantidad FROM Preparaciones WHERE ParaProductoID=@p ORDER BY PreparacionID", Parametros("@p", productoID))
    End Function
    ''' <summary>The ingredient of a preparation, with its stock in the warehouse.</summary>
    Public Function DevolverPreparacionesComodinesParaOrdenPedido(preparacionID As Integer, almacenID As Integer) As DataTable
        ' Stock comes from the warehouse's own column: almacenID 3 reads Stock3; with 0 or less no
        ' Stock column is returned.
        Return BD.ConsultaVer("SELECT Productos.ID AS ProductoID, Productos.Nombre, Productos.Presentacion, Productos.CantidadML, Productos.Costo" & If(almacenID > 0, ", Productos.Stock" & almacenID & " AS Stock", "") &
            " FROM PreparacionesComodines INNER JOIN Productos ON Productos.ID=PreparacionesComodines.DeProductoID WHERE PreparacionesComodines.PreparacionID=@p ORDER BY PreparacionesComodines.PreparacionComodinID", Parametros("@p", preparacionID))
    End Function
    ''' <summary>
    ''' Adds to dt the raw preparations needed for cantidad units of the product: a preparation whose
    ''' ingredient has its own recipe is expanded into that recipe, nivel levels deep at most (10).
    ''' </summary>
    Public Sub getProductsRecursive(productoID As Integer, dt As DataTable, cantidad As Double, esSubReceta As Boolean, almacenID As Integer, nivel As Integer)
        ' The depth cap ends a recipe that refers back to itself; anything deeper than level 10
        ' adds no rows.
        If nivel > 10 Then Exit Sub
        For Each r As DataRow In DevolverPreparacionesParaProducto(productoID, almacenID).Rows
            ' Only the first option of each line is treated as its ingredient.
            Dim ingrediente As DataTable = DevolverPreparacionesComodinesParaOrdenPedido(r("PreparacionID"), almacenID)
            ' Quantities multiply down the levels: 2 units of a product whose line needs 0.5 give
            ' 1.
            Dim cant As Double = cantidad * CDbl(VariableGeneral.NZ(r("Cantidad"), 0))
            If ingrediente.Rows.Count > 0 AndAlso DevolverPreparacionesParaProducto(ingrediente.Rows(0)("ProductoID"), almacenID).Rows.Count > 0 Then
                ' Before going down, the quantity is divided by the ingredient's CantidadML:
                ' needing 1000 of an ingredient with CantidadML 500 asks for 2 units of its
                ' recipe.
                getProductsRecursive(ingrediente.Rows(0)("ProductoID"), dt, cant / CDbl(VariableGeneral.NZ(ingrediente.Rows(0)("CantidadML"), 1)), True, almacenID, nivel + 1)
            Else
                ' A line with no option, or whose ingredient has no recipe, is added as is, so dt
                ' must accept a PreparacionID and a quantity, in that column order.
                dt.Rows.Add(r("PreparacionID"), cant)
            End If
        Next
    End Sub
End Class
