Imports ControlConsumoLib

' Catalogue jobs: a product with its recipe, and the kitchen ticket of an order.
Partial Public Class CatalogoTests
    Private Shared Function Unico(prefijo As String) As String
        Return prefijo & " " & Guid.NewGuid.ToString("N").Substring(0, 10)
    End Function

    ' The product window's Save, with the values a new product gets.
    Private Shared Function NuevoProducto(nombre As String, precio As Double, tienePreparacion As Boolean, tipoProductoID As Integer) As Integer
        Dim ctlPro As New ctlProductos
        Assert.True(ctlPro.Save(nombre, "", precio, Now, 2.5, 0, 0, tienePreparacion, True, tipoProductoID, False, False, False, 0, Unico("C"), False,
                                0, 0, 0, 0, "", "ml", "", 0, False, 0, 2.5, 0, "", 0, 0, 0, Nothing, "", False, 0, 0, "", 0, "", False, nombre, False, False, False))
        Return ctlPro.GetProductoID
    End Function

    <Fact>
    Public Sub ProductoConPreparacionSeGuardaYSeLee()
        Dim insumo As Integer = NuevoProducto(Unico("Queso"), 0, False, 0)
        Dim nombre As String = Unico("Pizza")
        Dim pizza As Integer = NuevoProducto(nombre, 45.5, True, 0)

        ' The recipe window: a line of the product, then the ingredient of that line.
        Dim ctlPre As New ctlPreparaciones
        ctlPre.GuardarPreparacion(0.25, "Queso rallado", pizza, 0, True, Nothing)
        Dim ctlPreCom As New ctlPreparacionesComodines
        ctlPreCom.GuardarPreparacionComodin(insumo, ctlPre.GetPreparacionID, 0, False, 0, Nothing)

        Dim ctlPro As New ctlProductos
        ctlPro.SetProductoID(pizza)
        Dim leido As clsProductos = ctlPro.LlenarClase()
        Assert.Equal(nombre, leido._Nombre)
        Assert.Equal(45.5, leido._Precio)
        Assert.True(leido._tienePreparacion)
        Dim lineas As DataTable = New ctlPreparaciones().devolverPreparacionesParaProducto(pizza, 0)
        Assert.Equal(1, lineas.Rows.Count)
        Assert.Equal("Queso rallado", lineas.Rows(0)("Concepto"))
        Dim opciones As DataTable = New ctlPreparacionesComodines().devolverPreparacionesComodinesParaPreparaciones1(lineas.Rows(0)("PreparacionID"))
        Assert.Equal(insumo, CInt(opciones.Rows(0)("DeProductoID")))
        ' The ingredient now lists the pizza among the products that use it.
        Assert.Equal(pizza, CInt(New ctlPreparaciones().DevolverSiSoyUsadoComoPreparacion(insumo).Rows(0)("ID")))
    End Sub
End Class
