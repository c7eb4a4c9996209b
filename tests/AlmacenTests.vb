' Runs warehouse jobs of ControlConsumoLib against the database and reads stock back the way the
' counting grid shows it. Each test makes a new product with a GUID in its name, and all but the
' purchase test first count it into warehouse 1, which they take as existing. Transfers,
' productions and purchases then move that stock, and Stock reads it again per warehouse. A
' warehouse made by NuevoAlmacen gets its own stock column in Productos before any job uses it.
Imports ControlConsumoLib

' Stock jobs: counting (adjustment), transfer between warehouses, purchase from a supplier.
Partial Public Class AlmacenTests
    ''' <summary>
    ''' Turns alternating name and value arguments into a parameter dictionary, e.g. P("n", "x")
    ''' gives n → "x"; an odd count runs past the end of kv, and a repeated name makes Add throw.
    ''' </summary>
    Private Shared Function P(ParamArray kv() As Object) As Dictionary(Of String, Object)
        Dim d As New Dictionary(Of String, Object)
        For i As Integer = 0 To kv.Length - 1 Step 2
            d.Add(kv(i), kv(i + 1))
        Next
        Return d
    End Function

    Private Shared Function NuevoProducto() As Integer
        Dim id As Integer
        ' The name goes in as parameter @n and the other columns as literals; id is read
        ' afterwards as the new product's ID.
        BD.ConsultaInsertar3("@n, 0, 1, 7.5, 7.5, 12", "Productos(Nombre, borrado, Habilitado, Costo, CostoBruto, Precio)", id, "", P("n", "Prod " & Guid.NewGuid.ToString))
        Return id
    End Function

    ' A warehouse with its stock column, as the warehouse entry form leaves it.
    Private Shared Function NuevoAlmacen(interno As Integer) As Integer
        Dim nombre As String = "Alm " & Guid.NewGuid.ToString("N")
        ' Insert and ALTER share one DO block so the new AlmacenID names the column, e.g. ID 12
        ' adds Stock12 to Productos; IF NOT EXISTS lets an existing column pass.
        BD.ConsultWithOutAlerts("DO $$ DECLARE i integer; BEGIN INSERT INTO Almacenes(Nombre, Interno) VALUES ('" & nombre & "', " & interno & ") RETURNING AlmacenID INTO i; EXECUTE 'ALTER TABLE Productos ADD COLUMN IF NOT EXISTS Stock' || i || ' numeric'; END $$")
        Return BD.ConsultaVer("select AlmacenID from Almacenes where Nombre = @n", P("n", nombre)).Rows(0)(0)
    End Function

    ' What the counting grid shows as stock of the product in the warehouse.
    Private Shared Function Stock(productoID As Integer, almacenID As Integer) As Double
        ' Ajuste ID 0 is a count not yet saved, whose grid carries each listed product's current
        ' stock in that warehouse; an empty enStock reads as 0.
        Dim dt As DataTable = New ctlDetallesAjustes().devolverDetallesAjustesXAjusteID(0, almacenID)
        Dim v = dt.Select("ID = " & productoID)(0)("enStock")
        Return If(IsDBNull(v), 0, v)
    End Function

    Private Shared Sub Contar(productoID As Integer, almacenID As Integer, contado As Double)
        Dim ctlAju As New ctlAjustes
        ctlAju.GuardarAjuste(Now, "conteo", almacenID)
        Assert.True(ctlAju.GetAjusteID > 0)
        Dim ctlDet As New ctlDetallesAjustes
        Dim enStock As Double = Stock(productoID, almacenID)
        ctlDet.SetDetalleAjusteID(0)
        ' The line stores counted minus current with both values beside it, e.g. counting 3 over a
        ' stock of 10 saves -7, 3 and 10.
        ctlDet.GuardarDetalleAjuste(contado - enStock, "", ctlAju.GetAjusteID, productoID, contado, enStock, 7.5, almacenID, 7.5)
        Assert.True(ctlDet.GetDetalleAjusteID > 0)
    End Sub

    Private Shared Function Traspasar(productoID As Integer, de As Integer, hacia As Integer, cantidad As Double) As Integer
        Dim ctlTras As New ctlTraspasos
        ctlTras.GuardarTraspaso(Now, "traspaso", de, hacia, 1, 1, Nothing)
        Assert.True(ctlTras.GetTraspasoID > 0)
        ' The source stock is read before saving so the line carries it before and after the move,
        ' e.g. 10 and 6 when 4 leave.
        Dim enStock As Double = Stock(productoID, de)
        Dim ctlDet As New ctlDetallesTraspasos
        ctlDet.SetDetalleTraspasoID(0)
        ctlDet.GuardarDetalleTraspaso(cantidad, "", ctlTras.GetTraspasoID, productoID, enStock - cantidad, enStock, True, 7.5, de, hacia, 0, False, Nothing)
        Return ctlTras.GetTraspasoID
    End Function

    <Fact>
    Public Sub AjusteYTraspasoMuevenElStock()
        Dim prod As Integer = NuevoProducto()
        Dim alm2 As Integer = NuevoAlmacen(1)
        Contar(prod, 1, 10)
        Assert.Equal(10.0, Stock(prod, 1))

        ' Moving 4 of the counted 10 to an internal warehouse must leave 6 in the source and 4 in
        ' the target.
        Dim traspasoID As Integer = Traspasar(prod, 1, alm2, 4)
        Assert.Equal(6.0, Stock(prod, 1))
        Assert.Equal(4.0, Stock(prod, alm2))
        Dim ctlTras As New ctlTraspasos
        ctlTras.SetTraspasoID(traspasoID)
        Assert.Equal(1.0, ctlTras.verificarCantItems(Nothing))
    End Sub

    ' A count replaces the stock, whatever moved since.
    <Fact>
    Public Sub ConteoReemplazaElStock()
        Dim prod As Integer = NuevoProducto()
        Contar(prod, 1, 10)
        Contar(prod, 1, 3)
        Assert.Equal(3.0, Stock(prod, 1))
    End Sub

    ' An external warehouse (another branch) keeps no stock here: only the source goes down.
    <Fact>
    Public Sub TraspasoAExternoSoloBajaElOrigen()
        Dim prod As Integer = NuevoProducto()
        Dim externo As Integer = NuevoAlmacen(0)
        Contar(prod, 1, 5)
        Traspasar(prod, 1, externo, 2)
        Assert.Equal(3.0, Stock(prod, 1))
        Assert.Equal(0.0, Stock(prod, externo))
    End Sub

    ' A new production puts what was made, less what was thrown away, into the warehouse.
    <Fact>
    Public Sub ProduccionSumaLoProducidoMenosLoEliminado()
        Dim prod As Integer = NuevoProducto()
        Contar(prod, 1, 1)
        Dim ctlPro As New ctlProduccion
        ctlPro.GuardarProduccion(Now, "produccion", 1)
        Assert.True(ctlPro.GetProduccionID > 0)
        Dim ctlDet As New ctlDetalleProduccion
        ctlDet.SetDetalleProduccionID(0)
        ' Over the counted 1, the 5 and 2 passed here must give 4, that is 1 + 5 - 2, made minus
        ' thrown away.
        ctlDet.GuardarDetalleProduccion(5, "", ctlPro.GetProduccionID, prod, 2, 0, True, False, 1)
        Assert.Equal(4.0, Stock(prod, 1))
    End Sub

    <Fact>
    Public Sub CompraAProveedorSubeElStock()
        Dim prod As Integer = NuevoProducto()
        Dim nombre As String = "Prov " & Guid.NewGuid.ToString
        Dim ctlProv As New ctlProveedores
        ctlProv.SetProveedorID(0)
        ctlProv.GuardarProveedor(nombre, "Contacto", "123", "0", "0", "700", "", "", "", 15, "", "", "")
        ' The test takes no supplier ID from the save, so it finds the row by its unique company
        ' name.
        Dim proveedorID As Integer = ctlProv.devolverProveedoresPorNombreEmpresa().Select("NombreEmpresa = '" & nombre & "'")(0)("ProveedorID")

        Dim ctlCom As New ctlCompras
        ctlCom.GuardarCompra(ctlCom.DevolverSgteNro, Now, 0, "", proveedorID, 1, 1)
        Assert.True(ctlCom.GetCompraID > 0)
        Dim ctlDet As New ctlDetalleProductosCompra
        ' The line is saved, then 5 units are added to warehouse 1 by anhadirStockProducto; with
        ' no count before, the 5 expected below means they are added once in all.
        ctlDet.GuardarDetalleProductoCompra(Now, Now, False, True, 5, 2.5, ctlCom.GetCompraID, prod, 2.5)
        Dim ctlPro As New ctlProductos
        ctlPro.SetProductoID(prod)
        ctlPro.anhadirStockProducto(5, 1)

        Assert.Equal(5.0, Stock(prod, 1))
        Dim lineas As DataTable = ctlDet.devolverDetalleProductosCompraXcompraID(ctlCom.GetCompraID)
        Assert.Equal(prod, CInt(lineas.Rows(0)("ID")))
        Assert.Equal(1, ctlDet.DevolverCompraExistente(ctlCom.GetCompraID, prod))
        ' The purchase ticket reads the lines from the dataset's first table.
        Dim dts As New dtsComprasGastosNew
        ctlDet.DevolverDataSetComproGastos(dts, "CampraGastos", ctlCom.GetCompraID)
        Assert.Equal(5.0, CDbl(dts.Tables(0).Rows(0)("Cantidad")))
        Dim nro As Integer, fecha As Date, proveedor As String = "", importe As Double, obs As String = ""
        ' Purchase number, date, supplier, amount and notes come back through the arguments; the
        ' supplier comes as its company name.
        ctlCom.DevolverDatosComprasPorComprasID(nro, fecha, proveedor, importe, ctlCom.GetCompraID, obs)
        Assert.Equal(nombre, proveedor)
    End Sub
End Class
