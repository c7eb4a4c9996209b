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

    ' A kitchen printer (logical name, physical name) and a category that prints on it.
    Private Shared Function NuevaCategoriaConImpresora(ByRef fisica As String) As Integer
        Dim nombre As String = Unico("COCINA")
        fisica = Unico("TICKETS")
        Dim ctlImp As New ctlImpresoras
        ctlImp.GuardarImpresoras(nombre, fisica, False, False, False, 0, False)
        Dim ctlPro As New ctlProductos
        ctlPro.GuardarTipoProducto(Unico("Platos"), ctlImp.getImpresoraID, False, "", 0, 0, 0, 0, 0, Nothing, 0, False, 0)
        Return ctlPro.GetTipoProductoID
    End Function

    ' An order line as the order window builds it: the product looked up by name fills price, printer and stock data.
    Private Shared Sub AgregarLinea(pedido As DataTable, producto As String, cantidad As Double, observaciones As String)
        Dim dr As DataRow = pedido.NewRow
        dr("Producto") = producto
        dr("Cantidad") = cantidad
        dr("Precio") = 0 : dr("Impresora") = "" : dr("ManejarStock") = 0 : dr("AlmacenID") = 0 : dr("ProductosCombo") = "" : dr("MeseroID") = 0 : dr("Observaciones") = observaciones
        Dim ctlPro As New ctlProductos
        ctlPro.ToReturnProductosPriceImpresoraByName1(0, dr("Producto"), dr("Precio"), dr("Impresora"), dr("ManejarStock"), False, False, False, False, dr("AlmacenID"), 0, 0)
        dr("ProductoID") = ctlPro.GetProductoID
        pedido.Rows.Add(dr)
    End Sub

    ' Without printers the ticket goes to <library folder>/<printer>.txt; the printer name is read upper-cased.
    Private Shared Function Ticket(fisica As String) As String()
        Dim archivo As String = IO.Path.Combine(IO.Path.GetDirectoryName(GetType(PrinterClass).Assembly.Location), fisica.ToUpper & ".txt")
        If Not IO.File.Exists(archivo) Then Return {}
        Return IO.File.ReadAllLines(archivo).Select(Function(l) l.Trim).ToArray
    End Function

    <Fact>
    Public Sub ComandaSaleEnLaImpresoraDeCadaCategoria()
        Dim cocina As String = "", barra As String = ""
        Dim platos As Integer = NuevaCategoriaConImpresora(cocina)
        Dim bebidas As Integer = NuevaCategoriaConImpresora(barra)
        Dim pizza As String = Unico("Pizza")
        Dim jugo As String = Unico("Jugo")
        NuevoProducto(pizza, 45, False, platos)
        NuevoProducto(jugo, 12, False, bebidas)

        Dim pedido As New DataTable
        For Each c In {"ProductoID", "Producto", "Cantidad", "Precio", "Impresora", "ManejarStock", "AlmacenID", "ProductosCombo", "MeseroID", "Observaciones"}
            pedido.Columns.Add(c)
        Next
        pedido.Columns("ProductoID").DataType = GetType(Integer)
        AgregarLinea(pedido, pizza, 2, "sin cebolla")
        AgregarLinea(pedido, jugo, 1, "")

        Dim err As String = ""
        Assert.True(ImprimiendoComandas.printComandas(pedido, False, 0, "", False, "Ana", "Mesa", "M7", True, 0, "", err), err)
        Dim lineasCocina As String() = Ticket(cocina)
        Assert.Contains("EN MESA", lineasCocina)
        Assert.Contains(lineasCocina, Function(l) l.StartsWith("2") AndAlso l.EndsWith(pizza))
        Assert.Contains("**sin cebolla", lineasCocina)
        Assert.DoesNotContain(lineasCocina, Function(l) l.Contains(jugo))
        Dim lineasBarra As String() = Ticket(barra)
        Assert.Contains(lineasBarra, Function(l) l.StartsWith("1") AndAlso l.EndsWith(jugo))
        Assert.DoesNotContain(lineasBarra, Function(l) l.Contains(pizza))
    End Sub
End Class
