''' <summary>
''' Front for products, their categories (TiposProductos) and families, built on three held objects,
''' each chosen by its Set...ID and filled by its llenarclase. Many methods read the held product's
''' id, so the product is set or looked up first (SetProductoID, BuscarProductosXCodigo,
''' ToReturnIdbyName or a sale lookup), and those lookups replace that id. Stock is kept in one
''' column per warehouse, Stock plus the warehouse id, and devolverStocksXXX builds their sum for
''' the reports. Most queries skip products marked borrado.
''' </summary>
Public Class ctlProductos
    ''' <summary>
    ''' The product most methods work on; SetProductoID and the lookup methods replace its _ID, and
    ''' later calls reuse it.
    ''' </summary>
    Private ReadOnly clsProd As New clsProductos
    ''' <summary>
    ''' The held category; GetTipoProductoID prefers it over the product's own category whenever its
    ''' id is above 0.
    ''' </summary>
    Private ReadOnly clsTipo As New clsTiposProductos
    ''' <summary>
    ''' The held family, used only by the family methods.
    ''' </summary>
    Private ReadOnly clsFam As New clsFamilia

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
    ''' <summary>
    ''' This is the loaded object's _Stock field, not the sum over warehouse columns that the
    ''' reports use.
    ''' </summary>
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
    ''' <summary>
    ''' Writes the same field as SetTipoProductoID.
    ''' </summary>
    Public Sub setTipoProductos(id As Integer)
        clsTipo._TipoProductoID = id
    End Sub
    Public Function GetTipoProductoID() As Integer
        ' An explicitly set category wins; with 0 the loaded product's category is used, so
        ' category 0 and a product in category 7 give 7.
        Return If(clsTipo._TipoProductoID > 0, clsTipo._TipoProductoID, clsProd._TipoProductoID)
    End Function
    ''' <summary>The warehouse of the loaded category.</summary>
    Public Function GetTipoProductoAlmacenID() As Integer
        ' Holds a value only after the category has been loaded by LlenarClaseTiposProductos or
        ' cargarDatosCombo.
        Return clsTipo._AlmacenID
    End Function

    Public Function LlenarClase() As clsProductos
        clsProd.llenarclase()
        Return clsProd
    End Function
    Public Function llenarByID() As Boolean
        ' Same load as LlenarClase, but returns llenarclase's Boolean instead of the object.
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
        ' The category is reloaded from the product's own category id, replacing any category set
        ' earlier.
        clsTipo._TipoProductoID = clsProd._TipoProductoID
        clsTipo.llenarclase()
    End Sub
    Public Sub cargarDatosSinStock(tipoEnvio As Integer)
        cargarDatosCombo(tipoEnvio)
    End Sub
    Public Sub cargarDatos(productoID As Integer)
        ' Sets the held id, then loads the product and its category.
        clsProd._ID = productoID
        cargarDatosCombo("")
    End Sub
    Public Sub cargarDatosSIN(ByRef codigo As String, ByRef descripcion As String, ByRef productoTipoID As String, ByRef medida As String, ByRef manejaExistencia As Integer, ByRef manejaSerie As String)
        clsProd.llenarclase()
        codigo = clsProd._codigo
        descripcion = clsProd._Nombre
        productoTipoID = clsProd._CodigoSIN1
        medida = clsProd._UnidadSIN.ToString
        ' Products with a recipe or combos report 0, all others 1.
        manejaExistencia = If(clsProd._tienePreparacion Or clsProd._esCombo, 0, 1)
        manejaSerie = If(clsProd._manejaSerie, "1", "0")
    End Sub
    Public Function DevolverCodigoXID() As String
        ' The product must exist: the first row is read without checking the count.
        Return VariableGeneral.NZ(BD.ConsultaVer("SELECT Codigo FROM Productos WHERE ID=@id", Parametros("@id", clsProd._ID)).Rows(0)(0), "")
    End Function
    Public Function DevolverTipoProductoXProducto(productoID As Integer) As Integer
        Dim dt As DataTable = BD.ConsultaVer("SELECT TipoProductoID FROM Productos WHERE ID=@id", Parametros("@id", productoID))
        ' Gives 0 both for an unknown product and for a product whose category is null.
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
        ' Every field is overwritten but _ID is kept, so the product set or loaded earlier is the
        ' one Guardar writes.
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
            ' Without a new picture _Foto keeps its previous bytes; a given picture is stored as
            ' PNG.
            If foto IsNot Nothing Then
                Using ms As New IO.MemoryStream
                    foto.Save(ms, Imaging.ImageFormat.Png)
                    ._Foto = ms.ToArray
                End Using
            End If
        End With
        ' Only a Guardar result above 0 counts as success.
        Return clsProd.Guardar() > 0
    End Function

    ''' <summary>Copies the product with this id into another branch's database.</summary>
    Public Sub SaveDesdeTraspaso(productoID As Integer, db As BD_SQL)
        ' A separate object is used, so the held product is unchanged, and an id that fails to
        ' load ends the copy.
        Dim copia As New clsProductos With {._ID = productoID}
        If Not copia.llenarclase() Then Exit Sub
        ' The id is cleared before saving into db, so the source id is not carried into the other
        ' database.
        copia._ID = 0
        copia.Guardar(db)
    End Sub
    Public Function Delete() As Boolean
        ' Removes the row; only a result above 0 counts as done, and DeleteLogico is the variant
        ' that keeps the row.
        Return BD.ConsultaEliminar("Productos", "ID=" & clsProd._ID) > 0
    End Function
    Public Sub DeleteLogico()
        ' The row stays but is flagged borrado and taken off sale; the borrado filters used
        ' throughout hide it from the lists.
        BD.ConsultWithOutAlerts("UPDATE Productos SET borrado=1, Habilitado=0 WHERE ID=@id", Parametros("@id", clsProd._ID))
    End Sub
    ''' <summary>Takes the product off sale for now; it is listed among the temporarily disabled ones until re-enabled.</summary>
    Public Sub DeshabilitarTemp(productoID As Integer, meseroID As Integer)
        ' DeshabilitadoTemp sets these apart from a plain disable, so
        ' devolverPRoductosDeshabilitados and reHabilitar deal only with them.
        BD.ConsultWithOutAlerts("UPDATE Productos SET Habilitado=0, DeshabilitadoTemp=1 WHERE ID=@id", Parametros("@id", productoID))
    End Sub
    Public Function devolverPRoductosDeshabilitados() As DataTable
        ' Deleted products are left out even while still flagged.
        Return BD.ConsultaVer("ID AS ProductoID, Codigo, Nombre, CodigoPY", "Productos", "DeshabilitadoTemp=1 AND COALESCE(borrado,0)=0", "Nombre")
    End Function
    Public Sub reHabilitar(meseroID As Integer, productoID As Integer)
        ' Clears both flags together, undoing DeshabilitarTemp.
        BD.ConsultWithOutAlerts("UPDATE Productos SET Habilitado=1, DeshabilitadoTemp=0 WHERE ID=@id", Parametros("@id", productoID))
    End Sub
    Private Sub Modificar(campo As String, valor As Object)
        ' campo becomes a column name in the SQL and comes only from the modificar methods below;
        ' the value and the id are parameters.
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
        ' A second update stamps the time of the price change.
        Modificar("FechaModificacionPrecio", Now)
    End Sub
    Public Sub modificarPrecioUnidad(precio As Double, codigoSIN As String, unidadSIN As Integer, actividadSIN As String)
        ' Price and tax data change in one statement, so they can't be left half updated.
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
        ' Excluding its own ID lets an edited product keep its code, and the codes of deleted
        ' products don't count.
        Return BD.ConsultaVer("SELECT ID FROM Productos WHERE Codigo=@c AND ID<>@id AND COALESCE(borrado,0)=0", Parametros("@c", codigo, "@id", CInt(VariableGeneral.NZ(productoID, 0)))).Rows.Count > 0
    End Function
    ''' <summary>Loads the product with that code; True when found.</summary>
    Public Function BuscarProductosXCodigo(codigo As String) As Boolean
        Dim dt As DataTable = BD.ConsultaVer("SELECT ID FROM Productos WHERE Codigo=@c AND COALESCE(borrado,0)=0", Parametros("@c", codigo))
        If dt.Rows.Count = 0 Then Return False
        ' On a match the held product is replaced and loaded; with no match it is left as it was.
        clsProd._ID = dt.Rows(0)(0)
        Return clsProd.llenarclase()
    End Function
    Public Function cargarIdDesdeCodigo(codigo As String, ByRef esPorPeso As Boolean) As Integer
        If Not BuscarProductosXCodigo(codigo) Then Return 0
        ' esPorPeso is written only when the code is found; on a return of 0 the caller's value is
        ' untouched.
        esPorPeso = clsProd._esPorPeso
        Return clsProd._ID
    End Function
    ''' <summary>Loads the id of the product with that name (in another branch's database when db is given); 0 when none.</summary>
    Public Function ToReturnIdbyName(nombre As String, Optional db As BD_SQL = Nothing) As Integer
        Const sql As String = "SELECT ID FROM Productos WHERE Nombre=@n AND COALESCE(borrado,0)=0"
        ' The same SQL runs on db when one is given, else through BD; the first match becomes the
        ' held id, but nothing else of the product is loaded.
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
        ' The name is both the key and a ByRef output, so it is overwritten with the stored
        ' spelling.
        Return DatosVenta("Productos.Nombre=@k", nombre, mesaID, nombre, precio, impresora, manejarStock, conRecipienteLlevar, esCombo, porKilo, escogePersonal, almacenID, sector, tipoEnvio, "Codigo")
    End Function
    ''' <summary>As ByName1, by id; returns the name.</summary>
    Public Function ToReturnProductosPriceImpresoraByID1(mesaID As Integer, productoID As Integer, ByRef precio As Double, ByRef impresora As String, ByRef manejarStock As Integer,
                                                         ByRef conRecipienteLlevar As Boolean, ByRef esCombo As Boolean, ByRef porKilo As Boolean, ByRef escogePersonal As Boolean,
                                                         ByRef almacenID As Integer, ByRef sector As Integer, tipoEnvio As Integer) As String
        Dim nombre As String = ""
        ' The local nombre only receives the name; the return value is read from the Nombre
        ' column.
        Return DatosVenta("Productos.ID=@k", productoID, mesaID, nombre, precio, impresora, manejarStock, conRecipienteLlevar, esCombo, porKilo, escogePersonal, almacenID, sector, tipoEnvio, "Nombre")
    End Function
    ''' <summary>As ByName1, by code; returns the price.</summary>
    Public Function ToReturnProductosPriceImpresoraByCodigo(mesaID As Integer, codigo As String, ByRef nombre As String, ByRef impresora As String, ByRef manejarStock As Integer,
                                                            ByRef conRecipienteLlevar As Boolean, ByRef esCombo As Boolean, ByRef porKilo As Boolean, ByRef escogePersonal As Boolean,
                                                            ByRef almacenID As Integer, Optional ByRef sector As Integer = 0, Optional tipoEnvio As Integer = 0) As Double
        Dim precio As Double
        ' The price reaches the caller through the ByRef DatosVenta fills; with no match it stays
        ' 0.
        DatosVenta("Productos.Codigo=@k", codigo, mesaID, nombre, precio, impresora, manejarStock, conRecipienteLlevar, esCombo, porKilo, escogePersonal, almacenID, sector, tipoEnvio, "Codigo")
        Return precio
    End Function

    Private Function DatosVenta(condicion As String, clave As Object, mesaID As Integer, ByRef nombre As String, ByRef precio As Double, ByRef impresora As String, ByRef manejarStock As Integer,
                                ByRef conRecipienteLlevar As Boolean, ByRef esCombo As Boolean, ByRef porKilo As Boolean, ByRef escogePersonal As Boolean,
                                ByRef almacenID As Integer, ByRef sector As Integer, tipoEnvio As Integer, devolver As String) As String
        ' The printer is the first of: the printer Categorias_Impresoras gives the table's room
        ' for this category, the category's own printer, or ''. Left joins keep products without a
        ' category or printer.
        Dim dt As DataTable = BD.ConsultaVer("SELECT Productos.ID, Productos.Nombre, Productos.Codigo, Productos.Precio, Productos.ConRecipienteLlevar, Productos.esCombo, Productos.esPorPeso, Productos.EscogePersonal," &
            " TiposProductos.ManejarStock, TiposProductos.AlmacenID, TiposProductos.DocumentoSector," &
            " COALESCE((SELECT I2.Nombre FROM Categorias_Impresoras INNER JOIN Impresoras I2 ON I2.ImpresoraID=Categorias_Impresoras.ImpresoraID INNER JOIN Mesas ON Mesas.SalonID=Categorias_Impresoras.SalonID" &
            " WHERE Mesas.ID=@m AND Categorias_Impresoras.TipoProductoID=Productos.TipoProductoID LIMIT 1), Impresoras.Nombre, '') AS Impresora" &
            " FROM (Productos LEFT JOIN TiposProductos ON TiposProductos.TipoProductoID=Productos.TipoProductoID) LEFT JOIN Impresoras ON Impresoras.ImpresoraID=TiposProductos.ImpresoraID" &
            " WHERE " & condicion & " AND COALESCE(Productos.borrado,0)=0 ORDER BY Productos.ID", Parametros("@k", clave, "@m", mesaID))
        ' Several matches, as with a repeated name, resolve to the lowest ID through the ORDER BY.
        If dt.Rows.Count = 0 Then Return ""
        Dim r As DataRow = dt.Rows(0)
        clsProd._ID = r("ID")
        clsProd._Nombre = r("Nombre")
        nombre = r("Nombre")
        precio = VariableGeneral.NZ(r("Precio"), 0)
        ' The held product keeps the base price; only the returned price gets the delivery extra.
        clsProd._Precio = precio
        If tipoEnvio > 0 Then
            Dim err As String = ""
            ' The extra column is named after the delivery type, so tipoEnvio 2 reads
            ' PrecioExtraTipoEnvio2 and price 20 with extra 3 gives 23; a Nothing or empty result
            ' leaves the base price.
            Dim extra As DataTable = BD.ConsultaVerSinAlertas("PrecioExtraTipoEnvio" & tipoEnvio, "Productos", "ID=" & clsProd._ID, err)
            If extra IsNot Nothing AndAlso extra.Rows.Count > 0 Then precio += CDbl(VariableGeneral.NZ(extra.Rows(0)(0), 0))
        End If
        ' This is never null, since the COALESCE ends in ''.
        impresora = r("Impresora")
        manejarStock = VariableGeneral.NZ(r("ManejarStock"), 0)
        conRecipienteLlevar = VariableGeneral.NZ(r("ConRecipienteLlevar"), 0) <> 0
        esCombo = VariableGeneral.NZ(r("esCombo"), 0) <> 0
        porKilo = VariableGeneral.NZ(r("esPorPeso"), 0) <> 0
        escogePersonal = VariableGeneral.NZ(r("EscogePersonal"), 0) <> 0
        almacenID = VariableGeneral.NZ(r("AlmacenID"), 0)
        sector = VariableGeneral.NZ(r("DocumentoSector"), 0)
        ' devolver must be a column of the query above; the callers pass Codigo or Nombre.
        Return VariableGeneral.NZ(r(devolver), "").ToString
    End Function

    Public Function ToReturnProductos() As DataTable
        Return BD.ConsultaVer("ID,Nombre", "Productos", "COALESCE(borrado,0)=0", "Nombre")
    End Function
    Public Function ToReturnProductosActivos() As DataTable
        ' Narrows ToReturnProductos to products on sale.
        Return BD.ConsultaVer("ID,Nombre", "Productos", "COALESCE(borrado,0)=0 AND Habilitado=1", "Nombre")
    End Function
    Public Function ToReturnProductosTodosMenosYo(productoID As Integer) As DataTable
        ' Every non-deleted product except the given one.
        Return BD.ConsultaVer("SELECT ID,Nombre FROM Productos WHERE COALESCE(borrado,0)=0 AND ID<>@id ORDER BY Nombre", Parametros("@id", productoID))
    End Function
    Public Function ToReturnProductosByTipo(tipoProductoID As Integer) As DataTable
        Return BD.ConsultaVer("SELECT ID,Nombre FROM Productos WHERE COALESCE(borrado,0)=0 AND TipoProductoID=@t ORDER BY Nombre", Parametros("@t", tipoProductoID))
    End Function
    Public Function ToReturnProductosByTipoMenosYo(tipoProductoID As Integer, productoID As Integer) As DataTable
        ' @t=0 turns the category filter off, so 0 means every category.
        Return BD.ConsultaVer("SELECT ID,Nombre FROM Productos WHERE COALESCE(borrado,0)=0 AND (TipoProductoID=@t OR @t=0) AND ID<>@id ORDER BY Nombre", Parametros("@t", tipoProductoID, "@id", productoID))
    End Function
    Public Function ToReturnProductosHabilitadosByTipo(tipoProductoID As Integer) As DataTable
        Return BD.ConsultaVer("SELECT ID,Nombre FROM Productos WHERE COALESCE(borrado,0)=0 AND Habilitado=1 AND TipoProductoID=@t ORDER BY Nombre", Parametros("@t", tipoProductoID))
    End Function
    Public Function ToReturnProductosActivosByTipoID(tipoProductoID As Integer) As DataTable
        ' Same list as ToReturnProductosHabilitadosByTipo.
        Return ToReturnProductosHabilitadosByTipo(tipoProductoID)
    End Function
    Public Function ToReturnProductosActivosByTipo1(tipoProductoID As Integer) As DataTable
        ' Sorted by the Orden field first and then by name, with price and code added.
        Return BD.ConsultaVer("SELECT ID,Nombre,Precio,Codigo FROM Productos WHERE COALESCE(borrado,0)=0 AND Habilitado=1 AND TipoProductoID=@t ORDER BY Orden,Nombre", Parametros("@t", tipoProductoID))
    End Function
    Public Function ToReturnProductosActivosByTipoKiosko(tipoProductoID As Integer) As DataTable
        ' Adds the description and both picture forms, the stored bytes and the link.
        Return BD.ConsultaVer("SELECT ID,Nombre,Precio,Descripcion,Foto,LinkFoto FROM Productos WHERE COALESCE(borrado,0)=0 AND Habilitado=1 AND TipoProductoID=@t ORDER BY Orden,Nombre", Parametros("@t", tipoProductoID))
    End Function
    Public Function ToReturnProductosSinPreparacion() As DataTable
        ' Leaves out recipes and combos, keeping only products held in stock directly.
        Return BD.ConsultaVer("ID,Nombre", "Productos", "COALESCE(borrado,0)=0 AND COALESCE(TienePreparacion,0)=0 AND COALESCE(esCombo,0)=0", "Nombre")
    End Function
    Public Function ToReturnProductosSinPreparacionByTipo(tipoProductoID As Integer) As DataTable
        Return BD.ConsultaVer("SELECT ID,Nombre FROM Productos WHERE COALESCE(borrado,0)=0 AND COALESCE(TienePreparacion,0)=0 AND COALESCE(esCombo,0)=0 AND TipoProductoID=@t ORDER BY Nombre", Parametros("@t", tipoProductoID))
    End Function
    Public Function ToReturnProductosPaquetes() As DataTable
        ' Products with a positive CantidadPaquete, the same value EsPaquete reads.
        Return BD.ConsultaVer("ID,Nombre", "Productos", "COALESCE(borrado,0)=0 AND COALESCE(CantidadPaquete,0)>0", "Nombre")
    End Function
    Public Function devolverProductosPorTipoProducto() As DataTable
        ' Uses the category GetTipoProductoID resolves.
        Return ToReturnProductosByTipo(GetTipoProductoID)
    End Function
    ''' <summary>Product list of the product window: those for sale only, or those whose code starts with codigo.</summary>
    Public Function devolverProductos(soloALaVenta As Boolean, codigo As String) As DataTable
        ' Stock shows only the Stock1 column, not the sum of all warehouses. The code filter is a
        ' prefix match: "12" finds 12, 120 and 12A.
        Return BD.ConsultaVer("SELECT Productos.ID, Productos.Codigo, Productos.Nombre, Productos.Descripcion, TiposProductos.Descripcion AS TiposProductos, Productos.Precio, Productos.Costo, Productos.Comision, Productos.Stock1 AS Stock, Productos.Habilitado, Productos.TienePreparacion, Productos.esCombo, Productos.esPorPeso, Productos.Orden" &
            " FROM Productos LEFT JOIN TiposProductos ON TiposProductos.TipoProductoID=Productos.TipoProductoID WHERE COALESCE(Productos.borrado,0)=0" &
            If(soloALaVenta, " AND Productos.Habilitado=1", "") & If(codigo.Length > 0, " AND Productos.Codigo LIKE @c", "") & " ORDER BY Productos.Nombre", Parametros("@c", codigo & "%"))
    End Function
    Public Function BuscarProductos(codigo As String, nombre As String, desdeVentas As Boolean, sinPreparacion As Boolean, almacenID As Integer) As DataTable
        ' The code is a prefix match and the name a case-insensitive substring; empty strings
        ' become '%' patterns that match every non-null value.
        Return BD.ConsultaVer("SELECT ID, Codigo, Nombre, Precio, Costo FROM Productos WHERE COALESCE(borrado,0)=0 AND Codigo LIKE @c AND UPPER(Nombre) LIKE UPPER(@n)" &
            If(desdeVentas, " AND Habilitado=1", "") & If(sinPreparacion, " AND COALESCE(TienePreparacion,0)=0 AND COALESCE(esCombo,0)=0", "") & " ORDER BY Nombre", Parametros("@c", codigo & "%", "@n", "%" & nombre & "%"))
    End Function

    ''' <summary>The SQL sum of the stock columns of every warehouse.</summary>
    Public Function devolverStocksXXX() As String
        ' Each column is wrapped in COALESCE so a null stock adds 0: values 5 and null sum to 5.
        ' With no columns the SQL literal 0 is returned.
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
        ' The plain stock column is reset along with the warehouse columns, and the costs go to 0
        ' too.
        cols.Add("stock")
        ' productoID 0 resets every recipe or combo product at once; any other id resets only that
        ' product.
        BD.ConsultWithOutAlerts("UPDATE Productos SET " & String.Join(",", cols.Select(Function(c) c & "=0")) & ", Costo=0, CostoBruto=0 WHERE " &
            If(productoID > 0, "ID=@id", "(TienePreparacion=1 OR esCombo=1)"), Parametros("@id", productoID))
    End Sub
    Public Sub anhadirStockProducto(cantidad As Double, almacenID As Integer)
        ' Starting from COALESCE lets a null stock begin at 0: null plus 5 gives 5, and 3 plus -2
        ' gives 1.
        BD.ConsultWithOutAlerts("UPDATE Productos SET Stock" & almacenID & "=COALESCE(Stock" & almacenID & ",0)+@c WHERE ID=@id", Parametros("@c", cantidad, "@id", clsProd._ID))
    End Sub
    Public Function DevolverProductosStockMinimo(todos As Boolean) As DataTable
        Return BD.ConsultaVer("SELECT ID, Codigo, Nombre, CantidadMinima, (" & devolverStocksXXX() & ") AS Stock FROM Productos WHERE COALESCE(borrado,0)=0 AND COALESCE(TienePreparacion,0)=0 AND COALESCE(esCombo,0)=0" &
            If(todos, "", " AND (" & devolverStocksXXX() & ")<=COALESCE(CantidadMinima,0)") & " ORDER BY Nombre")
    End Function
    ''' <summary>Stock times cost of each stocked product, in one warehouse (0 = all).</summary>
    Public Function DevolverProductosInventarioValorizado(almacenID As Integer, soloConStock As Boolean) As DataTable
        ' Above 0 one warehouse column is used, else the sum of all; the same expression feeds
        ' Stock, Total and the non-zero filter, so 10 at cost 2.5 gives 25.
        Dim stock As String = If(almacenID > 0, "COALESCE(Stock" & almacenID & ",0)", devolverStocksXXX())
        Return BD.ConsultaVer("SELECT Productos.Codigo, Productos.Nombre, TiposProductos.Descripcion AS Categoria, " & stock & " AS Stock, Productos.Costo, " & stock & "*COALESCE(Productos.Costo,0) AS Total" &
            " FROM Productos LEFT JOIN TiposProductos ON TiposProductos.TipoProductoID=Productos.TipoProductoID WHERE COALESCE(Productos.borrado,0)=0 AND COALESCE(Productos.TienePreparacion,0)=0 AND COALESCE(Productos.esCombo,0)=0" &
            If(soloConStock, " AND " & stock & "<>0", "") & " ORDER BY Productos.Nombre")
    End Function

    ''' <summary>The loaded product's extra price (column PrecioExtraTipoEnvio{id}) for each active delivery type.</summary>
    Public Function devolverPreciosExtraTipoEnvio() As DataTable
        ' PrecioExtra starts as a float 0 so each row can receive a decimal extra.
        Dim dt As DataTable = BD.ConsultaVer("SELECT TipoEnvioID, Nombre AS TipoEnvio, CAST(0 AS FLOAT) AS PrecioExtra FROM TipoEnvios WHERE Activo=1 ORDER BY Orden")
        For Each r As DataRow In dt.Rows
            ' One query per delivery type reads that type's column, so TipoEnvioID 4 reads
            ' PrecioExtraTipoEnvio4; an unknown product leaves 0.
            Dim p As DataTable = BD.ConsultaVer("SELECT PrecioExtraTipoEnvio" & CInt(r("TipoEnvioID")) & " FROM Productos WHERE ID=@id", Parametros("@id", clsProd._ID))
            If p.Rows.Count > 0 Then r("PrecioExtra") = VariableGeneral.NZ(p.Rows(0)(0), 0)
        Next
        Return dt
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
        ' Left joins keep categories without a family or printer.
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
            ' Writes through the held category, so its id must be set first to edit one; the
            ' picture goes through setImage before Guardar.
            .setImage(imagen)
            .Guardar()
        End With
    End Sub
    Public Sub EliminarTipoProducto()
        ' A delete result of 0 is reported as the category being in use.
        If BD.ConsultaEliminar("TiposProductos", "TipoProductoID=" & clsTipo._TipoProductoID) = 0 Then MsgBox("no se puede eliminar la Categoria, se encuentra en uso")
    End Sub
    Public Sub habilitarTodaCategoria(habilitar As Boolean)
        ' Switches every product of the held category on or off, deleted ones included.
        BD.ConsultWithOutAlerts("UPDATE Productos SET Habilitado=@h WHERE TipoProductoID=@t", Parametros("@h", If(habilitar, 1, 0), "@t", clsTipo._TipoProductoID))
    End Sub
    Public Function devolverCategoriaManejaICE() As Boolean
        ' True only when the held category has ManejaICE=1; null counts as no.
        Return BD.ConsultaVer("SELECT TipoProductoID FROM TiposProductos WHERE TipoProductoID=@t AND COALESCE(ManejaICE,0)=1", Parametros("@t", clsTipo._TipoProductoID)).Rows.Count > 0
    End Function
    Public Function devolverTiposProductosPorDescripcionXConfig() As DataTable
        ' Categories of the current configuration plus those tied to none (null or 0).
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
    Public Function devolverFamilia(Optional search As String = "", Optional field As String = "") As DataTable
        Return BD.ConsultaVer("FamiliaID,Codigo,Descripcion", "Familias", "", "Descripcion")
    End Function
    Public Function devolverFamiliaPorDescripcion() As DataTable
        Return BD.ConsultaVer("FamiliaID,Descripcion", "Familias", "", "Descripcion")
    End Function
    ''' <summary>The package data of the product: sessions/units it gives and the days it lasts (both 0 when it is no package).</summary>
    Public Sub EsPaquete(ByRef cantidadPaquete As Integer, ByRef diasUtiles As Integer)
        ' With no product row the ByRef values keep what the caller passed.
        Dim dt As DataTable = BD.ConsultaVer("SELECT CantidadPaquete, DiasUtiles FROM Productos WHERE ID=@id", Parametros("@id", clsProd._ID))
        If dt.Rows.Count = 0 Then Exit Sub
        cantidadPaquete = CInt(VariableGeneral.NZ(dt.Rows(0)(0), 0))
        diasUtiles = CInt(VariableGeneral.NZ(dt.Rows(0)(1), 0))
    End Sub
    Public Sub EsProductoPorPeso(productoID As Integer, ByRef porPeso As Boolean)
        ' False both for a missing product and for esPorPeso other than 1.
        porPeso = BD.ConsultaVer("SELECT ID FROM Productos WHERE ID=@id AND esPorPeso=1", Parametros("@id", productoID)).Rows.Count > 0
    End Sub
    Public Sub DevolverPrecioUnit(productoID As Integer, ByRef precio As Double)
        Dim dt As DataTable = BD.ConsultaVer("SELECT Precio FROM Productos WHERE ID=@id", Parametros("@id", productoID))
        ' 0 when the product is missing or its price is null.
        precio = If(dt.Rows.Count = 0, 0, CDbl(VariableGeneral.NZ(dt.Rows(0)(0), 0)))
    End Sub
    Public Sub DevolverCostoCantidad(ByRef costo As Double, ByRef cantidad As Double)
        ' The quantity is the sum of every warehouse's stock; with no row both ByRef values keep
        ' what was passed.
        Dim dt As DataTable = BD.ConsultaVer("SELECT Costo, (" & devolverStocksXXX() & ") FROM Productos WHERE ID=@id", Parametros("@id", clsProd._ID))
        If dt.Rows.Count = 0 Then Exit Sub
        costo = VariableGeneral.NZ(dt.Rows(0)(0), 0)
        cantidad = VariableGeneral.NZ(dt.Rows(0)(1), 0)
    End Sub
    ''' <summary>The unit cost after producing cantidad units at costo each: the weighted average with what the warehouse holds.</summary>
    Public Sub ModificarCostoProduccion(cantidad As Double, costo As Double, almacenID As Integer)
        Dim stock As String = "COALESCE(Stock" & almacenID & ",0)"
        ' Weighted average over one warehouse: stock 10 at 4 plus 5 made at 7 gives (40+35)/15 =
        ' 5. When stock plus the new amount is 0 or less, the new cost is used as is, avoiding a
        ' zero or negative divisor.
        BD.ConsultWithOutAlerts("UPDATE Productos SET Costo=CASE WHEN " & stock & "+@c<=0 THEN @k ELSE (" & stock & "*COALESCE(Costo,0)+@c*@k)/(" & stock & "+@c) END WHERE ID=@id",
                                Parametros("@c", cantidad, "@k", costo, "@id", clsProd._ID))
    End Sub
    ''' <summary>Adds cantidad (negative takes out) to the stock of the product in the warehouse.</summary>
    Public Sub modificarStock(cantidad As Double, productoID As Integer, detalleID As Integer, preprocesamientoDeID As Integer, almacenID As Integer, db As BD_SQL)
        ' An id above 0 replaces the held product for this and later calls; otherwise the held one
        ' is changed.
        If productoID > 0 Then clsProd._ID = productoID
        anhadirStockProducto(cantidad, almacenID)
    End Sub
    ''' <summary>Creates an enabled product with that name (no category, price 0).</summary>
    Public Sub crearProducto(nombre As String)
        ' Reuses the held object: the id is cleared and the code is taken as text from
        ' proximoCodigo.
        clsProd._ID = 0
        clsProd._Nombre = nombre
        clsProd._codigo = proximoCodigo().ToString
        clsProd._Habilitado = True
        clsProd.Guardar()
    End Sub
    Public Function DevolverCodigoPYXNombre(nombre As String) As String
        ' The name match ignores case; "" when nothing matches.
        Dim dt As DataTable = BD.ConsultaVer("SELECT CodigoPY FROM Productos WHERE UPPER(Nombre)=UPPER(@n) AND COALESCE(borrado,0)=0", Parametros("@n", nombre))
        Return If(dt.Rows.Count = 0, "", VariableGeneral.NZ(dt.Rows(0)(0), "").ToString)
    End Function
    ''' <summary>The product as the delivery platform names it (its code there or its own name).</summary>
    Public Function ToReturnIdbyNameDelivery(nombre As String) As Integer
        ' Matches the name ignoring case or CodigoPY exactly; with several matches the first row
        ' returned wins.
        Dim dt As DataTable = BD.ConsultaVer("SELECT ID FROM Productos WHERE (UPPER(Nombre)=UPPER(@n) OR CodigoPY=@n) AND COALESCE(borrado,0)=0", Parametros("@n", nombre))
        Return If(dt.Rows.Count = 0, 0, CInt(dt.Rows(0)(0)))
    End Function
    ''' <summary>The product with the platform's SKU or, failing that, the given name.</summary>
    Public Function ToReturnIdbySKUpedidosYa(sku As String, nombre As Object) As Integer
        ' The ORDER BY puts a SKU match before a name match, so a product whose CodigoPY is the
        ' SKU beats one that only shares the name.
        Dim dt As DataTable = BD.ConsultaVer("SELECT ID FROM Productos WHERE (CodigoPY=@s OR Nombre=@n) AND COALESCE(borrado,0)=0 ORDER BY CASE WHEN CodigoPY=@s THEN 0 ELSE 1 END", Parametros("@s", sku, "@n", VariableGeneral.NZ(nombre, "").ToString))
        Return If(dt.Rows.Count = 0, 0, CInt(dt.Rows(0)(0)))
    End Function
    ''' <summary>The stock and price shown over a product name in the order window.</summary>
    Public Function toReturnToolTipStock(nombre As String, paraLlevar As Boolean) As String
        Dim dt As DataTable = BD.ConsultaVer("SELECT Precio, (" & devolverStocksXXX() & ") FROM Productos WHERE Nombre=@n AND COALESCE(borrado,0)=0", Parametros("@n", nombre))
        If dt.Rows.Count = 0 Then Return ""
        ' Stock shows up to two decimals and price exactly two, e.g. "X - Stock: 3.5 - Precio:
        ' 12.00".
        Return nombre & " - Stock: " & CDbl(VariableGeneral.NZ(dt.Rows(0)(1), 0)).ToString("0.##") & " - Precio: " & CDbl(VariableGeneral.NZ(dt.Rows(0)(0), 0)).ToString("0.00")
    End Function
    Public Function toReturnToolTipCodigo(nombre As String) As String
        Dim dt As DataTable = BD.ConsultaVer("SELECT Codigo FROM Productos WHERE Nombre=@n AND COALESCE(borrado,0)=0", Parametros("@n", nombre))
        Return If(dt.Rows.Count = 0, "", nombre & " - Codigo: " & VariableGeneral.NZ(dt.Rows(0)(0), "").ToString)
    End Function
    ''' <summary>Description, stock, price, cost, presentation and gross cost of the product, as the purchase line shows them.</summary>
    Public Sub devolverDetalleProductos(ByRef descripcion As String, ByRef stock As String, ByRef precio As String, ByRef costo As String, ByRef presentacion As String, ByRef costoBruto As String)
        ' If the held product fails to load, every ByRef keeps its value.
        If Not clsProd.llenarclase() Then Exit Sub
        descripcion = clsProd._Descripcion
        ' Stock is the sum of all warehouse columns, given as text.
        stock = VariableGeneral.NZ(BD.ConsultaVer("SELECT (" & devolverStocksXXX() & ") FROM Productos WHERE ID=@id", Parametros("@id", clsProd._ID)).Rows(0)(0), 0).ToString
        precio = clsProd._Precio.ToString
        costo = clsProd._Costo.ToString
        presentacion = clsProd._Presentacion
        costoBruto = clsProd._CostoBruto.ToString
    End Sub
    Public Function ToReturnObservaciones() As String
        Dim dt As DataTable = BD.ConsultaVer("SELECT Descripcion FROM Productos WHERE ID=@id", Parametros("@id", clsProd._ID))
        Return If(dt.Rows.Count = 0, "", VariableGeneral.NZ(dt.Rows(0)(0), "").ToString)
    End Function
    Public Function DevolverNombreXcodigo(codigo As String) As String
        Dim dt As DataTable = BD.ConsultaVer("SELECT Nombre FROM Productos WHERE Codigo=@c AND COALESCE(borrado,0)=0", Parametros("@c", codigo))
        Return If(dt.Rows.Count = 0, "", VariableGeneral.NZ(dt.Rows(0)(0), "").ToString)
    End Function
    Public Function devolverTipoProductoPorCodigo(codigo As String) As Integer
        Dim dt As DataTable = BD.ConsultaVer("SELECT TipoProductoID FROM TiposProductos WHERE Codigo=@c", Parametros("@c", codigo))
        ' 0 when no category has that code.
        Return If(dt.Rows.Count = 0, 0, CInt(dt.Rows(0)(0)))
    End Function
    Public Function ToReturnProductosByTipo1(tipoProductoID As Integer) As DataTable
        ' Like ToReturnProductosActivosByTipo1, but disabled products are included.
        Return BD.ConsultaVer("SELECT ID,Nombre,Precio,Codigo FROM Productos WHERE COALESCE(borrado,0)=0 AND TipoProductoID=@t ORDER BY Orden,Nombre", Parametros("@t", tipoProductoID))
    End Function

    ''' <summary>
    ''' Categories with at least one enabled, non-deleted product; callers append further AND
    ''' conditions after it.
    ''' </summary>
    Private Const CategoriasVenta As String = "SELECT TiposProductos.TipoProductoID, TiposProductos.Descripcion, TiposProductos.Imagen FROM TiposProductos WHERE EXISTS (SELECT 1 FROM Productos WHERE Productos.TipoProductoID=TiposProductos.TipoProductoID AND Productos.Habilitado=1 AND COALESCE(Productos.borrado,0)=0)"
    ''' <summary>The categories with products for sale offered at the table (its room's categories when the room lists some), of a family and a user type.</summary>
    Public Function devolverTiposProductosQtenganProductos(mesaID As Integer, familiaID As Object, tipoUsuarioID As Integer) As DataTable
        ' A non-numeric familiaID, such as DBNull or empty text, means no family filter.
        Dim familia As Integer = If(IsNumeric(familiaID), CInt(familiaID), 0)
        ' A category passes when it is for every user type (null or 0) or for this tipoUsuarioID.
        Return BD.ConsultaVer(CategoriasVenta & FiltroSalon & If(familia > 0, " AND TiposProductos.FamiliaID=@f", "") &
            " AND (COALESCE(TiposProductos.TipoUsuarioId,0)=0 OR TiposProductos.TipoUsuarioId=@u) ORDER BY TiposProductos.Orden, TiposProductos.Descripcion", Parametros("@m", mesaID, "@f", familia, "@u", tipoUsuarioID))
    End Function
    Private Const FiltroSalon As String = " AND (NOT EXISTS (SELECT 1 FROM Categorias_Salones INNER JOIN Mesas ON Mesas.SalonID=Categorias_Salones.SalonID WHERE Mesas.ID=@m)" &
        " OR TiposProductos.TipoProductoID IN (SELECT Categorias_Salones.TipoProductoID FROM Categorias_Salones INNER JOIN Mesas ON Mesas.SalonID=Categorias_Salones.SalonID WHERE Mesas.ID=@m))"
    Public Function devolverFamiliasQtenganProductos(mesaID As Integer) As DataTable
        ' A family is kept when one of its categories has products on sale and passes the room
        ' filter.
        Return BD.ConsultaVer("SELECT Familias.FamiliaID, Familias.Descripcion FROM Familias WHERE Familias.FamiliaID IN (SELECT TiposProductos.FamiliaID FROM TiposProductos WHERE EXISTS (SELECT 1 FROM Productos WHERE Productos.TipoProductoID=TiposProductos.TipoProductoID AND Productos.Habilitado=1 AND COALESCE(Productos.borrado,0)=0)" &
            FiltroSalon & ") ORDER BY Familias.Descripcion", Parametros("@m", mesaID))
    End Function
    ''' <summary>The categories whose description is the given one (the invoicing-only categories).</summary>
    Public Function devolverTiposProductosFacturacion(descripcion As String) As DataTable
        ' The description is compared ignoring case.
        Return BD.ConsultaVer(CategoriasVenta & " AND UPPER(TiposProductos.Descripcion)=UPPER(@d) ORDER BY TiposProductos.Orden", Parametros("@d", descripcion))
    End Function
    Public Function devolverImagenesTiposProductosQtenganProductos1() As DataTable
        Return BD.ConsultaVer(CategoriasVenta & " ORDER BY TiposProductos.Orden, TiposProductos.Descripcion")
    End Function

    Private Function Combos(soloActivos As Boolean, orden As String) As DataTable
        ' Rows are grouped by recipe line and ordered within each line by orden; soloActivos drops
        ' disabled or deleted options.
        Return BD.ConsultaVer("SELECT Productos.ID, Productos.Nombre, PreparacionesComodines.Precio, PreparacionesComodines.ModificaPrecio, PreparacionesComodines.ModificaProductoID, Preparaciones.Cantidad, Preparaciones.PuedeDisminuir, Preparaciones.Concepto" &
            " FROM (Preparaciones INNER JOIN PreparacionesComodines ON PreparacionesComodines.PreparacionID=Preparaciones.PreparacionID) INNER JOIN Productos ON Productos.ID=PreparacionesComodines.DeProductoID" &
            " WHERE Preparaciones.ParaProductoID=@p" & If(soloActivos, " AND Productos.Habilitado=1 AND COALESCE(Productos.borrado,0)=0", "") & " ORDER BY Preparaciones.PreparacionID, " & orden, Parametros("@p", clsProd._ID))
    End Function
    ''' <summary>The options of each line of the combo (Concepto groups them).</summary>
    Public Function obtenerCombosProductosByProducto(tipoEnvio As Integer) As DataTable
        Return Combos(False, "Productos.Nombre")
    End Function
    Public Function obtenerCombosProductosByProductoActivo(tipoEnvio As Integer) As DataTable
        Return Combos(True, "Productos.Nombre")
    End Function
    ''' <summary>As obtenerCombosProductosByProducto, in the order the options were set in the recipe.</summary>
    Public Function obtenerCombosProductosByProductoOrder(tipoEnvio As Integer) As DataTable
        Return Combos(False, "PreparacionesComodines.PreparacionComodinID")
    End Function
    ''' <summary>The lines of the combo: what is chosen, how many, and whether it may be left out.</summary>
    Public Function obtenerCombosConceptosByProducto() As DataTable
        Return BD.ConsultaVer("SELECT Concepto, Cantidad, PuedeDisminuir FROM Preparaciones WHERE ParaProductoID=@p ORDER BY PreparacionID", Parametros("@p", clsProd._ID))
    End Function
    Public Function obtenerCombosConceptosByProductoActivo() As DataTable
        ' A line is kept only if at least one of its options is enabled, so lines whose options
        ' are all off are hidden.
        Return BD.ConsultaVer("SELECT Concepto, Cantidad, PuedeDisminuir FROM Preparaciones WHERE ParaProductoID=@p AND EXISTS (SELECT 1 FROM PreparacionesComodines INNER JOIN Productos ON Productos.ID=PreparacionesComodines.DeProductoID WHERE PreparacionesComodines.PreparacionID=Preparaciones.PreparacionID AND Productos.Habilitado=1) ORDER BY PreparacionID", Parametros("@p", clsProd._ID))
    End Function
    ''' <summary>Loads the product and gives the kitchen display (the physical name of its category's display) it shows on.</summary>
    Public Sub cargarDatosComboKitchenDisplay(ByRef pantalla As String)
        cargarDatosCombo()
        ' The display is looked up among Impresoras by the category's kitchenDisplayID; with none
        ' the result is "".
        Dim dt As DataTable = BD.ConsultaVer("SELECT Impresoras.NombreFisico FROM Impresoras WHERE ImpresoraID=@k", Parametros("@k", clsTipo._kitchenDisplayID))
        pantalla = If(dt.Rows.Count = 0, "", VariableGeneral.NZ(dt.Rows(0)(0), "").ToString)
    End Sub

    ''' <summary>What was used of each product between two dates (by sales, and by production when conProduccion), of one category (0 = all).</summary>
    Public Function devolverProductosUsos(desde As Date, hasta As Date, tipoProductoID As Integer, conProduccion As Boolean) As DataTable
        ' Sums per product, valued at each product's current Costo; without conProduccion, uses
        ' that carry a ProduccionID are left out, and BETWEEN includes both ends.
        Return BD.ConsultaVer("SELECT Productos.Codigo, Productos.Nombre, TiposProductos.Descripcion AS Categoria, SUM(ProductosUsos.Cantidad) AS Cantidad, SUM(ProductosUsos.Cantidad*COALESCE(Productos.Costo,0)) AS Costo" &
            " FROM (ProductosUsos INNER JOIN Productos ON Productos.ID=ProductosUsos.ProductoID) LEFT JOIN TiposProductos ON TiposProductos.TipoProductoID=Productos.TipoProductoID" &
            " WHERE ProductosUsos.Fecha BETWEEN @d AND @h" & If(tipoProductoID > 0, " AND Productos.TipoProductoID=@t", "") & If(conProduccion, "", " AND COALESCE(ProductosUsos.ProduccionID,0)=0") &
            " GROUP BY Productos.Codigo, Productos.Nombre, TiposProductos.Descripcion ORDER BY Productos.Nombre", Parametros("@d", desde, "@h", hasta, "@t", tipoProductoID))
    End Function
    ''' <summary>How much of the named product was used between two dates (one cell).</summary>
    Public Function devolverProductosUsosZenroTix(desde As Date, hasta As Date, nombre As String) As DataTable
        ' Always a single row, whose sum is null when nothing matched.
        Return BD.ConsultaVer("SELECT SUM(ProductosUsos.Cantidad) FROM ProductosUsos INNER JOIN Productos ON Productos.ID=ProductosUsos.ProductoID WHERE ProductosUsos.Fecha BETWEEN @d AND @h AND UPPER(Productos.Nombre)=UPPER(@n)", Parametros("@d", desde, "@h", hasta, "@n", nombre))
    End Function
    ''' <summary>Stock and value of each product in every warehouse, a column pair a warehouse.</summary>
    Public Function DevolverInventarioValorizadoAlmacenesSeparados(soloConStock As Boolean) As DataTable
        Dim campos As String = ""
        ' Two columns per warehouse, stock and stock times cost, named after the warehouse and
        ' after the name plus " Bs."; double quotes are stripped so the name stays a valid quoted
        ' alias.
        For Each r As DataRow In BD.ConsultaVer("AlmacenID,Nombre", "Almacenes", "", "AlmacenID").Rows
            Dim nombre As String = VariableGeneral.NZ(r("Nombre"), "").ToString.Replace("""", "")
            campos &= ", COALESCE(Productos.Stock" & r("AlmacenID") & ",0) AS """ & nombre & """, COALESCE(Productos.Stock" & r("AlmacenID") & ",0)*COALESCE(Productos.Costo,0) AS """ & nombre & " Bs."""
        Next
        ' Total sums every warehouse; recipe and combo products are left out.
        Return BD.ConsultaVer("SELECT Productos.Codigo, Productos.Nombre, TiposProductos.Descripcion AS Categoria, Productos.Costo" & campos & ", (" & devolverStocksXXX() & ") AS Total" &
            " FROM Productos LEFT JOIN TiposProductos ON TiposProductos.TipoProductoID=Productos.TipoProductoID WHERE COALESCE(Productos.borrado,0)=0 AND COALESCE(Productos.TienePreparacion,0)=0 AND COALESCE(Productos.esCombo,0)=0" &
            If(soloConStock, " AND (" & devolverStocksXXX() & ")<>0", "") & " ORDER BY Productos.Nombre")
    End Function
    ''' <summary>The valued inventory of the warehouse with the counted quantities of an adjustment.</summary>
    Public Function DevolverProductosInventarioValorizadoXAjuste(almacenID As Integer, ajusteID As Integer) As DataTable
        ' Uses each line's counted CantidadFinal instead of current stock, so only products in the
        ' adjustment appear, valued at their current cost.
        Return BD.ConsultaVer("SELECT Productos.Codigo, Productos.Nombre, TiposProductos.Descripcion AS Categoria, DetallesAjustes.CantidadFinal AS Cantidad, Productos.Costo, DetallesAjustes.CantidadFinal*COALESCE(Productos.Costo,0) AS Total" &
            " FROM (DetallesAjustes INNER JOIN Productos ON Productos.ID=DetallesAjustes.ProductoID) LEFT JOIN TiposProductos ON TiposProductos.TipoProductoID=Productos.TipoProductoID" &
            " WHERE DetallesAjustes.AjusteID=@a ORDER BY Productos.Nombre", Parametros("@a", ajusteID))
    End Function
    ''' <summary>Recomputes the cost of the products whose recipe uses this product: the sum of their ingredients' cost by quantity.</summary>
    Public Sub modificarCostoProductosYPreparacionesByProductoNOseUSAmas()
        BD.ConsultWithOutAlerts("UPDATE Productos SET Costo=(SELECT SUM(Preparaciones.Cantidad*COALESCE(I.Costo,0)) FROM (Preparaciones INNER JOIN PreparacionesComodines ON PreparacionesComodines.PreparacionID=Preparaciones.PreparacionID) INNER JOIN Productos I ON I.ID=PreparacionesComodines.DeProductoID WHERE Preparaciones.ParaProductoID=Productos.ID)" &
            " WHERE ID IN (SELECT Preparaciones.ParaProductoID FROM Preparaciones INNER JOIN PreparacionesComodines ON PreparacionesComodines.PreparacionID=Preparaciones.PreparacionID WHERE PreparacionesComodines.DeProductoID=@id)", Parametros("@id", clsProd._ID))
    End Sub
End Class
