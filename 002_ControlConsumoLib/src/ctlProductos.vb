Public Class ctlProductos
    Private ReadOnly clsProd As New clsProductos
    Private ReadOnly clsTipo As New clsTiposProductos
    Private ReadOnly clsFam As New clsFamilia
    Private ParaLlevarID As Integer

    Public Sub SetProductoID(id As Integer)
        clsProd._ID = id
    End Sub
    Public Function GetProductoID() As Integer
        Return clsProd._ID
    End Function
    Public Sub SetNombre(nombre As String)
        clsProd._Nombre = nombre
    End Sub
    Public Function getNombre() As String
        Return clsProd._Nombre
    End Function
    Public Function getPrecio() As Double
        Return clsProd._Precio
    End Function
    Public Function getCosto() As Double
        Return clsProd._Costo
    End Function
    Public Function getStock() As Double
        Return clsProd._Stock
    End Function
    Public Function getCantidadML() As Double
        Return clsProd._CantidadML
    End Function
    Public Function getProductoTipoProductoID() As Integer
        Return clsProd._TipoProductoID
    End Function
    Public Sub SetTipoProductoID(id As Integer)
        clsTipo._TipoProductoID = id
    End Sub
    Public Sub setTipoProductos(id As Integer)
        clsTipo._TipoProductoID = id
    End Sub
    Public Function GetTipoProductoID() As Integer
        Return If(clsTipo._TipoProductoID > 0, clsTipo._TipoProductoID, clsProd._TipoProductoID)
    End Function
    ''' <summary>The warehouse of the loaded category.</summary>
    Public Function GetTipoProductoAlmacenID() As Integer
        Return clsTipo._AlmacenID
    End Function
    Public Sub SetParaLlevarID(id As Integer)
        ParaLlevarID = id
    End Sub

    Public Function LlenarClase() As clsProductos
        clsProd.llenarclase()
        Return clsProd
    End Function
    Public Function llenarByID() As Boolean
        Return clsProd.llenarclase()
    End Function
    Public Function LlenarClaseTiposProductos() As clsTiposProductos
        clsTipo.llenarclase()
        Return clsTipo
    End Function
    Public Sub CargarPrecio()
        clsProd.llenarclase()
    End Sub
    ''' <summary>Loads the product set with SetProductoID (its category too).</summary>
    Public Sub cargarDatosCombo(Optional tipoEnvio As String = "")
        clsProd.llenarclase()
        clsTipo._TipoProductoID = clsProd._TipoProductoID
        clsTipo.llenarclase()
    End Sub
    Public Sub cargarDatosSinStock(tipoEnvio As Integer)
        cargarDatosCombo(tipoEnvio)
    End Sub
    Public Sub cargarDatos(productoID As Integer)
        clsProd._ID = productoID
        cargarDatosCombo("")
    End Sub
    Public Sub cargarDatosSIN(ByRef codigo As String, ByRef descripcion As String, ByRef productoTipoID As String, ByRef medida As String, ByRef manejaExistencia As Integer, ByRef manejaSerie As String)
        clsProd.llenarclase()
        codigo = clsProd._codigo
        descripcion = clsProd._Nombre
        productoTipoID = clsProd._CodigoSIN1
        medida = clsProd._UnidadSIN.ToString
        manejaExistencia = If(clsProd._tienePreparacion Or clsProd._esCombo, 0, 1)
        manejaSerie = If(clsProd._manejaSerie, "1", "0")
    End Sub
    Public Function DevolverCodigoXID() As String
        Return VariableGeneral.NZ(BD.ConsultaVer("SELECT Codigo FROM Productos WHERE ID=@id", Parametros("@id", clsProd._ID)).Rows(0)(0), "")
    End Function
    Public Function DevolverTipoProductoXProducto(productoID As Integer) As Integer
        Dim dt As DataTable = BD.ConsultaVer("SELECT TipoProductoID FROM Productos WHERE ID=@id", Parametros("@id", productoID))
        Return If(dt.Rows.Count = 0, 0, CInt(VariableGeneral.NZ(dt.Rows(0)(0), 0)))
    End Function

    ''' <summary>Saves the product: inserts it when no id is set, else updates it. False when it failed.</summary>
    Public Function Save(nombre As String, descripcion As String, precio As Double, fechaModificacionPrecio As Date, costo As Double, stock As Double,
                         cantidadML As Double, tienePreparacion As Boolean, habilitado As Boolean, tipoProductoID As Integer, conRecipienteLlevar As Boolean,
                         esCombo As Boolean, esPorPeso As Boolean, categoriaProduccionID As Integer, codigo As String, escogePersonal As Boolean,
                         cantidadPaquete As Double, diasUtiles As Integer, cantidadMinima As Double, comision As Double, presentacion As String,
                         unidadContenido As String, grupo As String, grupoCantidad As Double, borrado As Boolean, orden As Integer, costoBruto As Double,
                         cantidadMaxima As Double, codigoPY As String, tiempo As Integer, iceFijo As Double, icePorcentual As Double, foto As Image,
                         linkFoto As String, habilitadoPY As Boolean, extraEnMesaID As Integer, extraParaLlevarID As Integer, codigoSIN As String,
                         unidadSIN As Integer, actividadSIN As String, consolidarSucursales As Boolean, nombreInicial As String,
                         modificoPreparacion As Boolean, manejaSerie As Boolean, manejaImei As Boolean) As Boolean
        With clsProd
            ._Nombre = nombre : ._Descripcion = descripcion : ._Precio = precio : ._FechaModificacionPrecio = fechaModificacionPrecio
            ._Costo = costo : ._Stock = stock : ._CantidadML = cantidadML : ._tienePreparacion = tienePreparacion : ._Habilitado = habilitado
            ._TipoProductoID = tipoProductoID : ._ConRecipienteLlevar = conRecipienteLlevar : ._esCombo = esCombo : ._esPorPeso = esPorPeso
            ._CategoriaProduccionID = categoriaProduccionID : ._codigo = codigo : ._EscogePersonal = escogePersonal : ._CantidadPaquete = cantidadPaquete
            ._DiasUtiles = diasUtiles : ._CantidadMinima = cantidadMinima : ._Comision = comision : ._Presentacion = presentacion
            ._UnidadContenido = unidadContenido : ._Grupo = grupo : ._GrupoCantidad = grupoCantidad : ._Borrado = borrado : ._Orden = orden
            ._CostoBruto = costoBruto : ._CantidadMaxima = cantidadMaxima : ._codigoPY = codigoPY : ._Tiempo = tiempo : ._ICE_Fijo = iceFijo
            ._ICE_Porcentual = icePorcentual : ._LinkFoto = linkFoto : ._HabilitadoPY = habilitadoPY : ._ExtraEnMesaID = extraEnMesaID
            ._ExtraParaLlevarID = extraParaLlevarID : ._CodigoSIN1 = codigoSIN : ._UnidadSIN = unidadSIN : ._ActividadSIN1 = actividadSIN
            ._manejaSerie = manejaSerie : ._manejaImei = manejaImei
            If foto IsNot Nothing Then
                Using ms As New IO.MemoryStream
                    foto.Save(ms, Imaging.ImageFormat.Png)
                    ._Foto = ms.ToArray
                End Using
            End If
        End With
        Return clsProd.Guardar() > 0
    End Function

    ''' <summary>Copies the product with this id into another branch's database.</summary>
    Public Sub SaveDesdeTraspaso(productoID As Integer, db As BD_SQL)
        Dim copia As New clsProductos With {._ID = productoID}
        If Not copia.llenarclase() Then Exit Sub
        copia._ID = 0
        copia.Guardar(db)
    End Sub
    Public Function Delete() As Boolean
        Return BD.ConsultaEliminar("Productos", "ID=" & clsProd._ID) > 0
    End Function
    Public Sub DeleteLogico()
        BD.ConsultWithOutAlerts("UPDATE Productos SET borrado=1, Habilitado=0 WHERE ID=@id", Parametros("@id", clsProd._ID))
    End Sub
    Public Sub DeshabilitarTemp(productoID As Integer, meseroID As Integer)
        BD.ConsultWithOutAlerts("UPDATE Productos SET Habilitado=0 WHERE ID=@id", Parametros("@id", productoID))
    End Sub
    Private Sub Modificar(campo As String, valor As Object)
        BD.ConsultWithOutAlerts("UPDATE Productos SET " & campo & "=@v WHERE ID=@id", Parametros("@v", valor, "@id", clsProd._ID))
    End Sub
    Public Sub modificarCodigo(codigo As String)
        Modificar("Codigo", codigo)
    End Sub
    Public Sub modificarComision(comision As Double)
        Modificar("Comision", comision)
    End Sub
    Public Sub modificarCosto(costo As Double)
        Modificar("Costo", costo)
    End Sub
    Public Sub modificarCostoBruto(costo As Double)
        Modificar("CostoBruto", costo)
    End Sub
    Public Sub modificarPrecio(precio As Double)
        Modificar("Precio", precio)
        Modificar("FechaModificacionPrecio", Now)
    End Sub
    Public Sub modificarPrecioUnidad(precio As Double, codigoSIN As String, unidadSIN As Integer, actividadSIN As String)
        BD.ConsultWithOutAlerts("UPDATE Productos SET Precio=@p, CodigoSIN=@c, unidadSIN=@u, ActividadSIN=@a WHERE ID=@id", Parametros("@p", precio, "@c", codigoSIN, "@u", unidadSIN, "@a", actividadSIN, "@id", clsProd._ID))
    End Sub

    Public Function proximoCodigo() As Integer
        Return clsProd.proximoCodigo()
    End Function
    Public Function ExisteProductoNombre(nombre As String) As Boolean
        Return clsProd.ExisteProductoNombre(nombre)
    End Function
    Public Function ExisteCodigo(codigo As String) As Boolean
        Return clsProd.ExisteCodigo(codigo)
    End Function
    ''' <summary>True when another product already has this code.</summary>
    Public Function verificarCodigo(codigo As String, productoID As Object) As Boolean
        Return BD.ConsultaVer("SELECT ID FROM Productos WHERE Codigo=@c AND ID<>@id AND COALESCE(borrado,0)=0", Parametros("@c", codigo, "@id", CInt(VariableGeneral.NZ(productoID, 0)))).Rows.Count > 0
    End Function
    ''' <summary>Loads the product with that code; True when found.</summary>
    Public Function BuscarProductosXCodigo(codigo As String) As Boolean
        Dim dt As DataTable = BD.ConsultaVer("SELECT ID FROM Productos WHERE Codigo=@c AND COALESCE(borrado,0)=0", Parametros("@c", codigo))
        If dt.Rows.Count = 0 Then Return False
        clsProd._ID = dt.Rows(0)(0)
        Return clsProd.llenarclase()
    End Function
    Public Function cargarIdDesdeCodigo(codigo As String, ByRef esPorPeso As Boolean) As Integer
        If Not BuscarProductosXCodigo(codigo) Then Return 0
        esPorPeso = clsProd._esPorPeso
        Return clsProd._ID
    End Function
    ''' <summary>Loads the id of the product with that name (in another branch's database when db is given); 0 when none.</summary>
    Public Function ToReturnIdbyName(nombre As String, Optional db As BD_SQL = Nothing) As Integer
        Const sql As String = "SELECT ID FROM Productos WHERE Nombre=@n AND COALESCE(borrado,0)=0"
        Dim dt As DataTable = If(db Is Nothing, BD.ConsultaVer(sql, Parametros("@n", nombre)), db.ConsultaVer(sql, Parametros("@n", nombre)))
        If dt.Rows.Count = 0 Then Return 0
        clsProd._ID = dt.Rows(0)(0)
        Return clsProd._ID
    End Function

    ''' <summary>
    ''' Looks the product up by name and returns its code; the ByRef values receive its price (plus the
    ''' extra of the delivery type), logical printer (the table's room override first), stock and kind flags.
    ''' </summary>
    Public Function ToReturnProductosPriceImpresoraByName1(mesaID As Integer, ByRef nombre As String, ByRef precio As Double, ByRef impresora As String, ByRef manejarStock As Integer,
                                                           ByRef conRecipienteLlevar As Boolean, ByRef esCombo As Boolean, ByRef porKilo As Boolean, ByRef escogePersonal As Boolean,
                                                           ByRef almacenID As Integer, ByRef sector As Integer, tipoEnvio As Integer) As String
        Return DatosVenta("Productos.Nombre=@k", nombre, mesaID, nombre, precio, impresora, manejarStock, conRecipienteLlevar, esCombo, porKilo, escogePersonal, almacenID, sector, tipoEnvio, "Codigo")
    End Function
    ''' <summary>As ByName1, by id; returns the name.</summary>
    Public Function ToReturnProductosPriceImpresoraByID1(mesaID As Integer, productoID As Integer, ByRef precio As Double, ByRef impresora As String, ByRef manejarStock As Integer,
                                                         ByRef conRecipienteLlevar As Boolean, ByRef esCombo As Boolean, ByRef porKilo As Boolean, ByRef escogePersonal As Boolean,
                                                         ByRef almacenID As Integer, ByRef sector As Integer, tipoEnvio As Integer) As String
        Dim nombre As String = ""
        Return DatosVenta("Productos.ID=@k", productoID, mesaID, nombre, precio, impresora, manejarStock, conRecipienteLlevar, esCombo, porKilo, escogePersonal, almacenID, sector, tipoEnvio, "Nombre")
    End Function
    ''' <summary>As ByName1, by code; returns the price.</summary>
    Public Function ToReturnProductosPriceImpresoraByCodigo(mesaID As Integer, codigo As String, ByRef nombre As String, ByRef impresora As String, ByRef manejarStock As Integer,
                                                            ByRef conRecipienteLlevar As Boolean, ByRef esCombo As Boolean, ByRef porKilo As Boolean, ByRef escogePersonal As Boolean,
                                                            ByRef almacenID As Integer, ByRef sector As Integer, tipoEnvio As Integer) As Double
        Dim precio As Double
        DatosVenta("Productos.Codigo=@k", codigo, mesaID, nombre, precio, impresora, manejarStock, conRecipienteLlevar, esCombo, porKilo, escogePersonal, almacenID, sector, tipoEnvio, "Codigo")
        Return precio
    End Function

    Private Function DatosVenta(condicion As String, clave As Object, mesaID As Integer, ByRef nombre As String, ByRef precio As Double, ByRef impresora As String, ByRef manejarStock As Integer,
                                ByRef conRecipienteLlevar As Boolean, ByRef esCombo As Boolean, ByRef porKilo As Boolean, ByRef escogePersonal As Boolean,
                                ByRef almacenID As Integer, ByRef sector As Integer, tipoEnvio As Integer, devolver As String) As String
        Dim dt As DataTable = BD.ConsultaVer("SELECT Productos.ID, Productos.Nombre, Productos.Codigo, Productos.Precio, Productos.ConRecipienteLlevar, Productos.esCombo, Productos.esPorPeso, Productos.EscogePersonal," &
            " TiposProductos.ManejarStock, TiposProductos.AlmacenID, TiposProductos.DocumentoSector," &
            " COALESCE((SELECT I2.Nombre FROM Categorias_Impresoras INNER JOIN Impresoras I2 ON I2.ImpresoraID=Categorias_Impresoras.ImpresoraID INNER JOIN Mesas ON Mesas.SalonID=Categorias_Impresoras.SalonID" &
            " WHERE Mesas.ID=@m AND Categorias_Impresoras.TipoProductoID=Productos.TipoProductoID LIMIT 1), Impresoras.Nombre, '') AS Impresora" &
            " FROM (Productos LEFT JOIN TiposProductos ON TiposProductos.TipoProductoID=Productos.TipoProductoID) LEFT JOIN Impresoras ON Impresoras.ImpresoraID=TiposProductos.ImpresoraID" &
            " WHERE " & condicion & " AND COALESCE(Productos.borrado,0)=0 ORDER BY Productos.ID", Parametros("@k", clave, "@m", mesaID))
        If dt.Rows.Count = 0 Then Return ""
        Dim r As DataRow = dt.Rows(0)
        clsProd._ID = r("ID")
        clsProd._Nombre = r("Nombre")
        nombre = r("Nombre")
        precio = VariableGeneral.NZ(r("Precio"), 0)
        clsProd._Precio = precio
        If tipoEnvio > 0 Then
            Dim err As String = ""
            Dim extra As DataTable = BD.ConsultaVerSinAlertas("PrecioExtraTipoEnvio" & tipoEnvio, "Productos", "ID=" & clsProd._ID, err)
            If extra IsNot Nothing AndAlso extra.Rows.Count > 0 Then precio += CDbl(VariableGeneral.NZ(extra.Rows(0)(0), 0))
        End If
        impresora = r("Impresora")
        manejarStock = VariableGeneral.NZ(r("ManejarStock"), 0)
        conRecipienteLlevar = VariableGeneral.NZ(r("ConRecipienteLlevar"), 0) <> 0
        esCombo = VariableGeneral.NZ(r("esCombo"), 0) <> 0
        porKilo = VariableGeneral.NZ(r("esPorPeso"), 0) <> 0
        escogePersonal = VariableGeneral.NZ(r("EscogePersonal"), 0) <> 0
        almacenID = VariableGeneral.NZ(r("AlmacenID"), 0)
        sector = VariableGeneral.NZ(r("DocumentoSector"), 0)
        Return VariableGeneral.NZ(r(devolver), "").ToString
    End Function

    Public Function ToReturnProductos() As DataTable
        Return BD.ConsultaVer("ID,Nombre", "Productos", "COALESCE(borrado,0)=0", "Nombre")
    End Function
    Public Function ToReturnProductosActivos() As DataTable
        Return BD.ConsultaVer("ID,Nombre", "Productos", "COALESCE(borrado,0)=0 AND Habilitado=1", "Nombre")
    End Function
    Public Function ToReturnProductosTodosMenosYo(productoID As Integer) As DataTable
        Return BD.ConsultaVer("SELECT ID,Nombre FROM Productos WHERE COALESCE(borrado,0)=0 AND ID<>@id ORDER BY Nombre", Parametros("@id", productoID))
    End Function
    Public Function ToReturnProductosByTipo(tipoProductoID As Integer) As DataTable
        Return BD.ConsultaVer("SELECT ID,Nombre FROM Productos WHERE COALESCE(borrado,0)=0 AND TipoProductoID=@t ORDER BY Nombre", Parametros("@t", tipoProductoID))
    End Function
    Public Function ToReturnProductosByTipoMenosYo(tipoProductoID As Integer, productoID As Integer) As DataTable
        Return BD.ConsultaVer("SELECT ID,Nombre FROM Productos WHERE COALESCE(borrado,0)=0 AND (TipoProductoID=@t OR @t=0) AND ID<>@id ORDER BY Nombre", Parametros("@t", tipoProductoID, "@id", productoID))
    End Function
    Public Function ToReturnProductosHabilitadosByTipo(tipoProductoID As Integer) As DataTable
        Return BD.ConsultaVer("SELECT ID,Nombre FROM Productos WHERE COALESCE(borrado,0)=0 AND Habilitado=1 AND TipoProductoID=@t ORDER BY Nombre", Parametros("@t", tipoProductoID))
    End Function
    Public Function ToReturnProductosActivosByTipoID(tipoProductoID As Integer) As DataTable
        Return ToReturnProductosHabilitadosByTipo(tipoProductoID)
    End Function
    Public Function ToReturnProductosActivosByTipo1(tipoProductoID As Integer) As DataTable
        Return BD.ConsultaVer("SELECT ID,Nombre,Precio,Codigo FROM Productos WHERE COALESCE(borrado,0)=0 AND Habilitado=1 AND TipoProductoID=@t ORDER BY Orden,Nombre", Parametros("@t", tipoProductoID))
    End Function
    Public Function ToReturnProductosActivosByTipoKiosko(tipoProductoID As Integer) As DataTable
        Return BD.ConsultaVer("SELECT ID,Nombre,Precio,Descripcion,Foto,LinkFoto FROM Productos WHERE COALESCE(borrado,0)=0 AND Habilitado=1 AND TipoProductoID=@t ORDER BY Orden,Nombre", Parametros("@t", tipoProductoID))
    End Function
    Public Function ToReturnProductosSinPreparacion() As DataTable
        Return BD.ConsultaVer("ID,Nombre", "Productos", "COALESCE(borrado,0)=0 AND COALESCE(TienePreparacion,0)=0 AND COALESCE(esCombo,0)=0", "Nombre")
    End Function
    Public Function ToReturnProductosSinPreparacionByTipo(tipoProductoID As Integer) As DataTable
        Return BD.ConsultaVer("SELECT ID,Nombre FROM Productos WHERE COALESCE(borrado,0)=0 AND COALESCE(TienePreparacion,0)=0 AND COALESCE(esCombo,0)=0 AND TipoProductoID=@t ORDER BY Nombre", Parametros("@t", tipoProductoID))
    End Function
    Public Function ToReturnProductosPaquetes() As DataTable
        Return BD.ConsultaVer("ID,Nombre", "Productos", "COALESCE(borrado,0)=0 AND COALESCE(CantidadPaquete,0)>0", "Nombre")
    End Function
    Public Function devolverProductosPorTipoProducto() As DataTable
        Return ToReturnProductosByTipo(GetTipoProductoID)
    End Function
    ''' <summary>Product list of the product window: those for sale only, or those whose code starts with codigo.</summary>
    Public Function devolverProductos(soloALaVenta As Boolean, codigo As String) As DataTable
        Return BD.ConsultaVer("SELECT Productos.ID, Productos.Codigo, Productos.Nombre, TiposProductos.Descripcion AS Categoria, Productos.Precio, Productos.Costo, Productos.Habilitado, Productos.TienePreparacion, Productos.esCombo" &
            " FROM Productos LEFT JOIN TiposProductos ON TiposProductos.TipoProductoID=Productos.TipoProductoID WHERE COALESCE(Productos.borrado,0)=0" &
            If(soloALaVenta, " AND Productos.Habilitado=1", "") & If(codigo.Length > 0, " AND Productos.Codigo LIKE @c", "") & " ORDER BY Productos.Nombre", Parametros("@c", codigo & "%"))
    End Function
    Public Function BuscarProductos(codigo As String, nombre As String, desdeVentas As Boolean, sinPreparacion As Boolean, almacenID As Integer) As DataTable
        Return BD.ConsultaVer("SELECT ID, Codigo, Nombre, Precio, Costo FROM Productos WHERE COALESCE(borrado,0)=0 AND Codigo LIKE @c AND UPPER(Nombre) LIKE UPPER(@n)" &
            If(desdeVentas, " AND Habilitado=1", "") & If(sinPreparacion, " AND COALESCE(TienePreparacion,0)=0 AND COALESCE(esCombo,0)=0", "") & " ORDER BY Nombre", Parametros("@c", codigo & "%", "@n", "%" & nombre & "%"))
    End Function

    ''' <summary>The SQL sum of the stock columns of every warehouse.</summary>
    Public Function devolverStocksXXX() As String
        Dim cols As List(Of String) = clsProd.ColumnasStock()
        If cols.Count = 0 Then Return "0"
        Return String.Join("+", cols.Select(Function(c) "COALESCE(" & c & ",0)"))
    End Function
    Public Sub LimpiarStocksXXXNulos(almacenID As Object)
        clsProd.LimpiarStocksXXXNulos(almacenID)
    End Sub
    Public Sub LimpiarCostosNulos(productoID As Object)
        clsProd.LimpiarCostosNulos(productoID)
    End Sub
    ''' <summary>Sets to 0 the stock of the product (0 = every product with a recipe or combo).</summary>
    Public Sub limpiarStockProductosConPreparacion(productoID As Integer)
        Dim cols As List(Of String) = clsProd.ColumnasStock()
        cols.Add("stock")
        BD.ConsultWithOutAlerts("UPDATE Productos SET " & String.Join(",", cols.Select(Function(c) c & "=0")) & ", Costo=0, CostoBruto=0 WHERE " &
            If(productoID > 0, "ID=@id", "(TienePreparacion=1 OR esCombo=1)"), Parametros("@id", productoID))
    End Sub
    Public Sub anhadirStockProducto(cantidad As Double, almacenID As Integer)
        BD.ConsultWithOutAlerts("UPDATE Productos SET Stock" & almacenID & "=COALESCE(Stock" & almacenID & ",0)+@c WHERE ID=@id", Parametros("@c", cantidad, "@id", clsProd._ID))
    End Sub
    Public Function DevolverProductosStockMinimo(todos As Boolean) As DataTable
        Return BD.ConsultaVer("SELECT ID, Codigo, Nombre, CantidadMinima, (" & devolverStocksXXX() & ") AS Stock FROM Productos WHERE COALESCE(borrado,0)=0 AND COALESCE(TienePreparacion,0)=0 AND COALESCE(esCombo,0)=0" &
            If(todos, "", " AND (" & devolverStocksXXX() & ")<=COALESCE(CantidadMinima,0)") & " ORDER BY Nombre")
    End Function
    ''' <summary>Stock times cost of each stocked product, in one warehouse (0 = all).</summary>
    Public Function DevolverProductosInventarioValorizado(almacenID As Integer, soloConStock As Boolean) As DataTable
        Dim stock As String = If(almacenID > 0, "COALESCE(Stock" & almacenID & ",0)", devolverStocksXXX())
        Return BD.ConsultaVer("SELECT Productos.Codigo, Productos.Nombre, TiposProductos.Descripcion AS Categoria, " & stock & " AS Stock, Productos.Costo, " & stock & "*COALESCE(Productos.Costo,0) AS Total" &
            " FROM Productos LEFT JOIN TiposProductos ON TiposProductos.TipoProductoID=Productos.TipoProductoID WHERE COALESCE(Productos.borrado,0)=0 AND COALESCE(Productos.TienePreparacion,0)=0 AND COALESCE(Productos.esCombo,0)=0" &
            If(soloConStock, " AND " & stock & "<>0", "") & " ORDER BY Productos.Nombre")
    End Function

    Public Function devolverTipoProductosPorDescripcion() As DataTable
        Return clsProd.devolverTiposProductosPorDescripcion1()
    End Function
    Public Function devolverTiposProductosPorDescripcion1() As DataTable
        Return clsProd.devolverTiposProductosPorDescripcion1()
    End Function
    Public Function devolverCategoriaProduccionPorDescripcion1() As DataTable
        Return clsProd.devolverCategoriaProduccionPorDescripcion1()
    End Function
    Public Function devolverTipoProducto(search As String, field As String) As DataTable
        Return BD.ConsultaVer("SELECT TiposProductos.TipoProductoID, TiposProductos.Codigo, TiposProductos.Descripcion, Familias.Descripcion AS Familia, Impresoras.Nombre AS Impresora, TiposProductos.ManejarStock, TiposProductos.Orden" &
            " FROM (TiposProductos LEFT JOIN Familias ON Familias.FamiliaID=TiposProductos.FamiliaID) LEFT JOIN Impresoras ON Impresoras.ImpresoraID=TiposProductos.ImpresoraID ORDER BY TiposProductos.Orden, TiposProductos.Descripcion")
    End Function
    Public Sub GuardarTipoProducto(descripcion As String, impresoraID As Object, manejarStock As Boolean, codigo As String, familiaID As Object, orden As Integer, almacenID As Object,
                                   tipoUsuarioID As Object, configuracionID As Object, imagen As Image, kitchenDisplayID As Object, consolidarSucursales As Boolean, documentoSector As Object)
        With clsTipo
            ._Descripcion = descripcion : ._ImpresoraID = VariableGeneral.NZ(impresoraID, 0) : ._ManejarStock = manejarStock : ._codigo = codigo
            ._FamiliaID = VariableGeneral.NZ(familiaID, 0) : ._orden = orden : ._AlmacenID = VariableGeneral.NZ(almacenID, 0)
            ._TipoUsuarioId = VariableGeneral.NZ(tipoUsuarioID, 0) : ._ConfiguracionID = VariableGeneral.NZ(configuracionID, 0)
            ._kitchenDisplayID = VariableGeneral.NZ(kitchenDisplayID, 0) : ._DocumentoSector = VariableGeneral.NZ(documentoSector, 0)
            .setImage(imagen)
            .Guardar()
        End With
    End Sub
    Public Sub EliminarTipoProducto()
        If BD.ConsultaEliminar("TiposProductos", "TipoProductoID=" & clsTipo._TipoProductoID) = 0 Then MsgBox("no se puede eliminar la Categoria, se encuentra en uso")
    End Sub
    Public Sub habilitarTodaCategoria(habilitar As Boolean)
        BD.ConsultWithOutAlerts("UPDATE Productos SET Habilitado=@h WHERE TipoProductoID=@t", Parametros("@h", If(habilitar, 1, 0), "@t", clsTipo._TipoProductoID))
    End Sub
    Public Function devolverCategoriaManejaICE() As Boolean
        Return BD.ConsultaVer("SELECT TipoProductoID FROM TiposProductos WHERE TipoProductoID=@t AND COALESCE(ManejaICE,0)=1", Parametros("@t", clsTipo._TipoProductoID)).Rows.Count > 0
    End Function
    Public Function devolverTiposProductosPorDescripcionXConfig() As DataTable
        Return BD.ConsultaVer("SELECT TipoProductoID,Descripcion FROM TiposProductos WHERE ConfiguracionId=@c OR COALESCE(ConfiguracionId,0)=0 ORDER BY Descripcion", Parametros("@c", VariableGeneral.gConfiguracionID))
    End Function

    Public Sub SetFamiliaID(id As Integer)
        clsFam._FamiliaID = id
    End Sub
    Public Function GetFamiliaID() As Integer
        Return clsFam._FamiliaID
    End Function
    Public Function LlenarClaseFamilias() As clsFamilia
        clsFam.llenarclase()
        Return clsFam
    End Function
    Public Sub GuardarFamilia(descripcion As String, codigo As String)
        clsFam._Descripcion = descripcion
        clsFam._Codigo = codigo
        clsFam.Guardar()
    End Sub
    Public Sub EliminarFamilia()
        If BD.ConsultaEliminar("Familias", "FamiliaID=" & clsFam._FamiliaID) = 0 Then MsgBox("no se puede eliminar la Familia, se encuentra en uso")
    End Sub
    Public Function devolverFamilia(search As String, field As String) As DataTable
        Return BD.ConsultaVer("FamiliaID,Codigo,Descripcion", "Familias", "", "Descripcion")
    End Function
    Public Function devolverFamiliaPorDescripcion() As DataTable
        Return BD.ConsultaVer("FamiliaID,Descripcion", "Familias", "", "Descripcion")
    End Function
End Class
